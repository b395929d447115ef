' Applies or discards the wall-specification edit panel for the wall row chosen by
' KabeShiyoSentaku. On apply, it parses three combo entries of the form "name;value;value" into
' the shared KabeYoso table. When TaiShindan is 2 it picks a reduction factor from the option
' buttons, then derives the combined values in columns 6, 11, 13 and 15 before calling
' KabeBairituSantei and YosoKinyu. Both buttons then re-enable the menus, toolbar and tabs, hide
' the panel and restore Panel5's scroll position. Columns 0–2 hold names, 3–5 and 8–10 parsed
' values, 7 the factor and 12 the option code.
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Drawing
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both buttons share this handler; only the late-bound Tag value separates applying the edits
    ''' from simply closing the panel.
    ''' </summary>
    Private Sub Button壁仕設新設定_Click(sender As Object, e As EventArgs) Handles Button壁仕設新設定.Click, Button壁仕設新戻る.Click
        ' Holds whatever follows the first semicolon of the combo text currently being parsed.
        Dim Itibu As String
        Itibu = ""

        Select Case sender.tag
            Case 1
                '取合い
                If Combo壁仕設新１.Text <> "" And InStr(Combo壁仕設新１.Text, ";") > 0 Then
                    ' For "A;1.5;200" column 0 gets "A", column 3 gets 1.5 and column 8 gets
                    ' "200". Non-empty text with no semicolon matches neither branch and leaves
                    ' the row as it was.
                    KabeYoso(KabeShiyoSentaku, 0) = Trim(Microsoft.VisualBasic.Left(Combo壁仕設新１.Text, InStr(Combo壁仕設新１.Text, ";") - 1))
                    Itibu = Combo壁仕設新１.Text
                    ' Val reads only the leading number of this remainder, so the second field can
                    ' be taken without splitting further.
                    Itibu = Mid(Combo壁仕設新１.Text, InStr(Combo壁仕設新１.Text, ";") + 1)
                    If InStr(Itibu, ";") > 0 Then
                        ' Two semicolons: the middle field becomes a number in column 3 and the
                        ' rest is stored as text in column 8.
                        KabeYoso(KabeShiyoSentaku, 3) = Val(Microsoft.VisualBasic.Left(Itibu, InStr(Itibu, ";") - 1))
                        KabeYoso(KabeShiyoSentaku, 8) = Mid(Itibu, InStr(Itibu, ";") + 1)
                    Else
                        ' Only one semicolon: column 8 keeps its previous value.
                        KabeYoso(KabeShiyoSentaku, 3) = Val(Itibu)
                    End If
                ElseIf Combo壁仕設新１.Text = "" Then
                    ' An empty combo clears its name and both of its values.
                    KabeYoso(KabeShiyoSentaku, 0) = ""
                    KabeYoso(KabeShiyoSentaku, 3) = 0
                    KabeYoso(KabeShiyoSentaku, 8) = 0
                End If
                ' Same parse for the second combo, into columns 1, 4 and 9.
                If Combo壁仕設新２.Text <> "" And InStr(Combo壁仕設新２.Text, ";") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 1) = Trim(Microsoft.VisualBasic.Left(Combo壁仕設新２.Text, InStr(Combo壁仕設新２.Text, ";") - 1))
                    Itibu = Combo壁仕設新２.Text
                    Itibu = Mid(Combo壁仕設新２.Text, InStr(Combo壁仕設新２.Text, ";") + 1)
                    If InStr(Itibu, ";") > 0 Then
                        KabeYoso(KabeShiyoSentaku, 4) = Val(Microsoft.VisualBasic.Left(Itibu, InStr(Itibu, ";") - 1))
                        KabeYoso(KabeShiyoSentaku, 9) = Mid(Itibu, InStr(Itibu, ";") + 1)
                    Else
                        KabeYoso(KabeShiyoSentaku, 4) = Val(Itibu)
                    End If
                ElseIf Combo壁仕設新２.Text = "" Then
                    ' Clearing the second entry also zeroes factor 7 and option code 12. The jump
                    ' skips factor selection, so the zero factor later routes both totals to plain
                    ' sums.
                    KabeYoso(KabeShiyoSentaku, 1) = ""
                    KabeYoso(KabeShiyoSentaku, 4) = 0
                    KabeYoso(KabeShiyoSentaku, 7) = 0
                    KabeYoso(KabeShiyoSentaku, 9) = 0
                    KabeYoso(KabeShiyoSentaku, 12) = 0
                    GoTo Combo3Shori
                End If

                ' The factor is only chosen when TaiShindan is 2; otherwise column 7 keeps
                ' whatever it already held.
                If TaiShindan = 2 Then
                    ' Reset first so that the case with no option button checked ends with code 0.
                    KabeYoso(KabeShiyoSentaku, 12) = 0

                    If Radio壁仕設新１.Checked = True Then
                        ' The thickness-specific entries subtract a fixed base (2.4, 2.8, 3.5 or
                        ' 3.9) from column 4 before tiering. For example, column 4 = 6.0 with the
                        ' 40≦t<50 entry gives 3.6, which is not under 3 but is under 5, so the
                        ' middle tier applies.
                        If InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 2.4 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 1
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 2.4 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.9
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.8
                                End If
                            End If
                        ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 2.8 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 1
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 2.8 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.9
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.8
                                End If
                            End If
                        ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 3.5 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 1
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 3.5 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.9
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.8
                                End If
                            End If
                        ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁90≦t 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 3.9 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 1
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 3.9 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.9
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.8
                                End If
                            End If
                        Else
                            ' Every other entry tiers on column 4 itself: below 3, below 5, or
                            ' otherwise.
                            If KabeYoso(KabeShiyoSentaku, 4) < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 1
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.9
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.8
                                End If
                            End If
                        End If
                        ' Option 1 uses tiers 1, 0.9 and 0.8, and records HashiraTeigen 0 and code
                        ' 1.
                        HashiraTeigen(KabeShiyoSentaku) = 0
                        KabeYoso(KabeShiyoSentaku, 12) = 1
                    ElseIf Radio壁仕設新２.Checked = True Then
                        ' Option 2 uses the same tests with every tier 0.1 lower (0.9, 0.8, 0.7),
                        ' and records HashiraTeigen 1 and code 2.
                        If InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 2.4 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 0.9
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 2.4 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.8
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.7
                                End If
                            End If
                        ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 2.8 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 0.9
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 2.8 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.8
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.7
                                End If
                            End If
                        ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 3.5 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 0.9
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 3.5 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.8
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.7
                                End If
                            End If
                        ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁90≦t 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 3.9 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 0.9
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 3.9 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.8
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.7
                                End If
                            End If
                        Else
                            If KabeYoso(KabeShiyoSentaku, 4) < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 0.9
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.8
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.7
                                End If
                            End If
                        End If

                        HashiraTeigen(KabeShiyoSentaku) = 1
                        KabeYoso(KabeShiyoSentaku, 12) = 2
                    ElseIf Radio壁仕設新３.Checked = True Then
                        ' Option 3 uses tiers 0.8, 0.7 and 0.6, and records HashiraTeigen 2 and
                        ' code 3.
                        If InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 2.4 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 0.8
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 2.4 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.7
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.6
                                End If
                            End If
                        ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 2.8 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 0.8
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 2.8 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.7
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.6
                                End If
                            End If
                        ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 3.5 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 0.8
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 3.5 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.7
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.6
                                End If
                            End If
                        ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁90≦t 筋かい") > 0 Then
                            If KabeYoso(KabeShiyoSentaku, 4) - 3.9 < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 0.8
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) - 3.9 < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.7
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.6
                                End If
                            End If
                        Else
                            If KabeYoso(KabeShiyoSentaku, 4) < 3 Then
                                KabeYoso(KabeShiyoSentaku, 7) = 0.8
                            Else
                                If KabeYoso(KabeShiyoSentaku, 4) < 5 Then
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.7
                                Else
                                    KabeYoso(KabeShiyoSentaku, 7) = 0.6
                                End If
                            End If
                        End If

                        HashiraTeigen(KabeShiyoSentaku) = 2
                        KabeYoso(KabeShiyoSentaku, 12) = 3
                    ElseIf Radio壁仕設新４.Checked = True Then
                        ' Option 4 applies no reduction whatever the entry: factor 1 and code 4.
                        HashiraTeigen(KabeShiyoSentaku) = 3
                        KabeYoso(KabeShiyoSentaku, 7) = 1
                        KabeYoso(KabeShiyoSentaku, 12) = 4
                    Else
                        ' No option checked: same factor and HashiraTeigen as option 4, but column
                        ' 12 stays 0 from the reset above.
                        KabeYoso(KabeShiyoSentaku, 7) = 1
                        HashiraTeigen(KabeShiyoSentaku) = 3
                    End If
                End If
' Reached both by falling through and by the jump taken when the second combo is empty.
Combo3Shori:
                ' Same parse for the third combo, into columns 2, 5 and 10.
                If Combo壁仕設新３.Text <> "" And InStr(Combo壁仕設新３.Text, ";") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 2) = Trim(Microsoft.VisualBasic.Left(Combo壁仕設新３.Text, InStr(Combo壁仕設新３.Text, ";") - 1))
                    Itibu = Combo壁仕設新３.Text
                    Itibu = Mid(Combo壁仕設新３.Text, InStr(Combo壁仕設新３.Text, ";") + 1)
                    If InStr(Itibu, ";") > 0 Then
                        KabeYoso(KabeShiyoSentaku, 5) = Val(Microsoft.VisualBasic.Left(Itibu, InStr(Itibu, ";") - 1))
                        KabeYoso(KabeShiyoSentaku, 10) = Mid(Itibu, InStr(Itibu, ";") + 1)
                    Else
                        KabeYoso(KabeShiyoSentaku, 5) = Val(Itibu)
                    End If
                ElseIf Combo壁仕設新３.Text = "" Then
                    KabeYoso(KabeShiyoSentaku, 2) = ""
                    KabeYoso(KabeShiyoSentaku, 5) = 0
                    KabeYoso(KabeShiyoSentaku, 10) = 0
                End If

                ' A zero factor or TaiShindan 1 gives a plain sum and forces columns 7 and 13 to
                ' zero, so no earlier factor survives in the row.
                If Val(KabeYoso(KabeShiyoSentaku, 7)) = 0 Or TaiShindan = 1 Then
                    KabeYoso(KabeShiyoSentaku, 6) = Val(KabeYoso(KabeShiyoSentaku, 3)) + Val(KabeYoso(KabeShiyoSentaku, 4)) + _
                        Val(KabeYoso(KabeShiyoSentaku, 5))
                    KabeYoso(KabeShiyoSentaku, 7) = 0
                    KabeYoso(KabeShiyoSentaku, 13) = 0
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    ' For these entries the base part stays unreduced and only the excess over it
                    ' is scaled. With 3=1.0, 4=4.4, 5=0.5 and factor 0.9:
                    ' (1.0+2.4+2.0×0.9+0.5)×100+0.01 = 570.01, truncated and divided gives 5.7.
                    ' The added 0.01 keeps float results such as 569.9999 from truncating a
                    ' hundredth too low.
                    KabeYoso(KabeShiyoSentaku, 6) = Fix((Val(KabeYoso(KabeShiyoSentaku, 3)) + 2.4 + _
                        (Val(KabeYoso(KabeShiyoSentaku, 4)) - 2.4) * Val(KabeYoso(KabeShiyoSentaku, 7)) + Val(KabeYoso(KabeShiyoSentaku, 5))) * 100 + 0.01) / 100
                    ' Column 13 keeps only the reduced excess on its own, 1.8 in the example
                    ' above, to the same two-decimal truncation.
                    KabeYoso(KabeShiyoSentaku, 13) = Fix(((Val(KabeYoso(KabeShiyoSentaku, 4)) - 2.4) * Val(KabeYoso(KabeShiyoSentaku, 7))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 6) = Fix((Val(KabeYoso(KabeShiyoSentaku, 3)) + 2.8 + _
                        (Val(KabeYoso(KabeShiyoSentaku, 4)) - 2.8) * Val(KabeYoso(KabeShiyoSentaku, 7)) + Val(KabeYoso(KabeShiyoSentaku, 5))) * 100 + 0.01) / 100
                    KabeYoso(KabeShiyoSentaku, 13) = Fix(((Val(KabeYoso(KabeShiyoSentaku, 4)) - 2.8) * Val(KabeYoso(KabeShiyoSentaku, 7))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 6) = Fix((Val(KabeYoso(KabeShiyoSentaku, 3)) + 3.5 + _
                        (Val(KabeYoso(KabeShiyoSentaku, 4)) - 3.5) * Val(KabeYoso(KabeShiyoSentaku, 7)) + Val(KabeYoso(KabeShiyoSentaku, 5))) * 100 + 0.01) / 100
                    KabeYoso(KabeShiyoSentaku, 13) = Fix(((Val(KabeYoso(KabeShiyoSentaku, 4)) - 3.5) * Val(KabeYoso(KabeShiyoSentaku, 7))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 6) = Fix((Val(KabeYoso(KabeShiyoSentaku, 3)) + 3.9 + _
                        (Val(KabeYoso(KabeShiyoSentaku, 4)) - 3.9) * Val(KabeYoso(KabeShiyoSentaku, 7)) + Val(KabeYoso(KabeShiyoSentaku, 5))) * 100 + 0.01) / 100
                    KabeYoso(KabeShiyoSentaku, 13) = Fix(((Val(KabeYoso(KabeShiyoSentaku, 4)) - 3.9) * Val(KabeYoso(KabeShiyoSentaku, 7))) * 100 + 0.01) / 100
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "筋かい") > 0 Then
                    ' Other brace entries scale the whole of column 4. This test must stay after
                    ' the thickness-specific ones, because those strings also contain 筋かい and
                    ' would otherwise land here.
                    KabeYoso(KabeShiyoSentaku, 6) = Fix((Val(KabeYoso(KabeShiyoSentaku, 3)) + _
                        Val(KabeYoso(KabeShiyoSentaku, 4)) * Val(KabeYoso(KabeShiyoSentaku, 7)) + Val(KabeYoso(KabeShiyoSentaku, 5))) * 100 + 0.01) / 100
                    KabeYoso(KabeShiyoSentaku, 13) = Fix(Val(KabeYoso(KabeShiyoSentaku, 4)) * Val(KabeYoso(KabeShiyoSentaku, 7)) * 100 + 0.01) / 100
                Else
                    ' Entries without 筋かい are summed without reduction and carry no reduced part.
                    KabeYoso(KabeShiyoSentaku, 6) = Val(KabeYoso(KabeShiyoSentaku, 3)) + Val(KabeYoso(KabeShiyoSentaku, 4)) + _
                        Val(KabeYoso(KabeShiyoSentaku, 5))
                    KabeYoso(KabeShiyoSentaku, 13) = 0
                End If

                ' The total is capped at 10 for TaiShindan 1 and at 14 for TaiShindan 2; other
                ' TaiShindan values are not capped.
                If TaiShindan = 1 And KabeYoso(KabeShiyoSentaku, 6) > 10 Then
                    KabeYoso(KabeShiyoSentaku, 6) = 10
                End If
                If TaiShindan = 2 And KabeYoso(KabeShiyoSentaku, 6) > 14 Then
                    KabeYoso(KabeShiyoSentaku, 6) = 14
                End If

                ' Columns 8–10 are combined into 11 and 15 by the same split, with bases 480, 560,
                ' 680 and 750, truncated to whole numbers instead of hundredths.
                If Val(KabeYoso(KabeShiyoSentaku, 7)) = 0 Or TaiShindan = 1 Then
                    KabeYoso(KabeShiyoSentaku, 11) = Val(KabeYoso(KabeShiyoSentaku, 8)) + Val(KabeYoso(KabeShiyoSentaku, 9)) + _
                        Val(KabeYoso(KabeShiyoSentaku, 10))
                    KabeYoso(KabeShiyoSentaku, 15) = 0
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁40≦t<50 筋かい") > 0 Then
                    ' With 8=200, 9=1000, 10=100 and factor 0.9: 200+480+(520×0.9+0.01)+100 =
                    ' 1248.01, so column 11 gets 1248 and column 15 gets 468.
                    KabeYoso(KabeShiyoSentaku, 11) = Fix(Val(KabeYoso(KabeShiyoSentaku, 8)) + 480 + _
                        ((Val(KabeYoso(KabeShiyoSentaku, 9)) - 480) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01) + Val(KabeYoso(KabeShiyoSentaku, 10)))
                    KabeYoso(KabeShiyoSentaku, 15) = Fix((Val(KabeYoso(KabeShiyoSentaku, 9)) - 480) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01)
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁50≦t<70 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 11) = Fix(Val(KabeYoso(KabeShiyoSentaku, 8)) + 560 + _
                        ((Val(KabeYoso(KabeShiyoSentaku, 9)) - 560) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01) + Val(KabeYoso(KabeShiyoSentaku, 10)))
                    KabeYoso(KabeShiyoSentaku, 15) = Fix((Val(KabeYoso(KabeShiyoSentaku, 9)) - 560) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01)
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁70≦t<90 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 11) = Fix(Val(KabeYoso(KabeShiyoSentaku, 8)) + 680 + _
                        ((Val(KabeYoso(KabeShiyoSentaku, 9)) - 680) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01) + Val(KabeYoso(KabeShiyoSentaku, 10)))
                    KabeYoso(KabeShiyoSentaku, 15) = Fix((Val(KabeYoso(KabeShiyoSentaku, 9)) - 680) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01)
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "土塗壁90≦t 筋かい") > 0 Then
                    KabeYoso(KabeShiyoSentaku, 11) = Fix(Val(KabeYoso(KabeShiyoSentaku, 8)) + 750 + _
                        ((Val(KabeYoso(KabeShiyoSentaku, 9)) - 750) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01) + Val(KabeYoso(KabeShiyoSentaku, 10)))
                    KabeYoso(KabeShiyoSentaku, 15) = Fix((Val(KabeYoso(KabeShiyoSentaku, 9)) - 750) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01)
                ElseIf InStr(KabeYoso(KabeShiyoSentaku, 1), "筋かい") > 0 Then
                    ' Generic brace entries scale the whole of column 9, matching the column 6
                    ' rule above.
                    KabeYoso(KabeShiyoSentaku, 11) = Fix(Val(KabeYoso(KabeShiyoSentaku, 8)) + _
                        (Val(KabeYoso(KabeShiyoSentaku, 9)) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01) + Val(KabeYoso(KabeShiyoSentaku, 10)))
                    KabeYoso(KabeShiyoSentaku, 15) = Fix(Val(KabeYoso(KabeShiyoSentaku, 9)) * Val(KabeYoso(KabeShiyoSentaku, 7)) + 0.01)
                Else
                    ' Non-brace entries are a plain sum, truncated to a whole number.
                    KabeYoso(KabeShiyoSentaku, 11) = Fix(Val(KabeYoso(KabeShiyoSentaku, 8)) + _
                         Val(KabeYoso(KabeShiyoSentaku, 9)) + Val(KabeYoso(KabeShiyoSentaku, 10)))
                    KabeYoso(KabeShiyoSentaku, 15) = 0
                End If
                ' The flag is set and both routines run only after every column of the row is
                ' written, so they see the final values.
                BairituSanteiCHK = 1
                KabeBairituSantei()
                YosoKinyu()
            ' Closing without applying changes nothing in the table and falls through to the
            ' shared restore code.
            Case 2

        End Select

        ファイルToolStripMenuItem.Enabled = True
        ' The history menu is re-enabled only when KOJIFOLDACount is positive, and the second
        ' display menu only when KanaKeisanCHK is 1. The other menus are enabled unconditionally.
        If KOJIFOLDACount > 0 Then
            読込履歴ToolStripMenuItem.Enabled = True
        End If
        編集ToolStripMenuItem.Enabled = True
        表示ToolStripMenuItem.Enabled = True
        If KanaKeisanCHK = 1 Then
            表示２ToolStripMenuItem.Enabled = True
        End If
        印刷ToolStripMenuItem.Enabled = True
        環境設定ToolStripMenuItem.Enabled = True
        ヘルプToolStripMenuItem.Enabled = True

        GroupBox1.Enabled = True
        GroupBox2.Enabled = True
        ' Processes pending window messages before the toolbar and tabs are re-enabled.
        Application.DoEvents()
        ToolStrip1.Enabled = True
        TabControl1.Enabled = True


        Panel壁仕様設定新.Visible = False
        Dim TAB1VS As Single
        ' The scroll value is read before the Select call and written back after it, so Panel5
        ' ends at the same position whatever the focus change does to its scroll.
        TAB1VS = Panel5.VerticalScroll.Value
        Panel特殊壁.Select()
        Panel5.AutoScrollPosition = New Point(0, TAB1VS)
    End Sub
End Class
