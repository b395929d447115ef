' Keeps two groups of radio buttons on the form in step with other controls. When Radio壁複元初,
' Radio壁複元後 or Radio壁複先初 changes, the first handler enables one of two sets of Radio壁複仕様 buttons:
' the twenty numbered ones (01–20), each gated by column 6 of the matching KabeYoso row, or the
' twenty lettered ones (A–T). It then checks the button whose number a label holds. The second
' handler records the chosen report in HokokusyoBango, reshapes the designer fields for that
' report, and reruns one of three recalculation routines while SaiKeisanCHK is raised and the wait
' cursor shows. Both handlers read the current Checked states rather than the sender, so their
' result depends only on which option is selected when they run.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wired to all three mode buttons, so it runs once for each button whose state flips, usually
    ''' twice per click (one unchecked, one checked). Every branch reads Checked directly and
    ''' rebuilds the whole enabled state, so repeated calls give the same result. When none of the
    ''' three is checked, nothing on the form is changed.
    ''' </summary>
    Private Sub Radio壁複写手順_CheckedChanged(sender As Object, e As EventArgs) Handles Radio壁複先初.CheckedChanged, Radio壁複元後.CheckedChanged, Radio壁複元初.CheckedChanged
        ' The first two branches are identical except for the label read at the end: numbered
        ' buttons follow KabeYoso, and lettered buttons are all disabled.
        If Radio壁複元初.Checked = True Then
            ' Row i of KabeYoso gates button i+1. Val takes the leading number of the text, so "3"
            ' or "3.5" enables the button. "0", an empty value, or text with no leading digits
            ' gives 0 and disables it. Example: KabeYoso(4, 6) = "2" gives Val 2 > 0, so
            ' Radio壁複仕様05 is enabled.
            If Val(KabeYoso(0, 6)) > 0 Then
                Radio壁複仕様01.Enabled = True
            Else
                Radio壁複仕様01.Enabled = False
            End If
            If Val(KabeYoso(1, 6)) > 0 Then
                Radio壁複仕様02.Enabled = True
            Else
                Radio壁複仕様02.Enabled = False
            End If
            If Val(KabeYoso(2, 6)) > 0 Then
                Radio壁複仕様03.Enabled = True
            Else
                Radio壁複仕様03.Enabled = False
            End If
            If Val(KabeYoso(3, 6)) > 0 Then
                Radio壁複仕様04.Enabled = True
            Else
                Radio壁複仕様04.Enabled = False
            End If
            If Val(KabeYoso(4, 6)) > 0 Then
                Radio壁複仕様05.Enabled = True
            Else
                Radio壁複仕様05.Enabled = False
            End If
            If Val(KabeYoso(5, 6)) > 0 Then
                Radio壁複仕様06.Enabled = True
            Else
                Radio壁複仕様06.Enabled = False
            End If
            If Val(KabeYoso(6, 6)) > 0 Then
                Radio壁複仕様07.Enabled = True
            Else
                Radio壁複仕様07.Enabled = False
            End If
            If Val(KabeYoso(7, 6)) > 0 Then
                Radio壁複仕様08.Enabled = True
            Else
                Radio壁複仕様08.Enabled = False
            End If
            If Val(KabeYoso(8, 6)) > 0 Then
                Radio壁複仕様09.Enabled = True
            Else
                Radio壁複仕様09.Enabled = False
            End If
            If Val(KabeYoso(9, 6)) > 0 Then
                Radio壁複仕様10.Enabled = True
            Else
                Radio壁複仕様10.Enabled = False
            End If
            If Val(KabeYoso(10, 6)) > 0 Then
                Radio壁複仕様11.Enabled = True
            Else
                Radio壁複仕様11.Enabled = False
            End If
            If Val(KabeYoso(11, 6)) > 0 Then
                Radio壁複仕様12.Enabled = True
            Else
                Radio壁複仕様12.Enabled = False
            End If
            If Val(KabeYoso(12, 6)) > 0 Then
                Radio壁複仕様13.Enabled = True
            Else
                Radio壁複仕様13.Enabled = False
            End If
            If Val(KabeYoso(13, 6)) > 0 Then
                Radio壁複仕様14.Enabled = True
            Else
                Radio壁複仕様14.Enabled = False
            End If
            If Val(KabeYoso(14, 6)) > 0 Then
                Radio壁複仕様15.Enabled = True
            Else
                Radio壁複仕様15.Enabled = False
            End If
            If Val(KabeYoso(15, 6)) > 0 Then
                Radio壁複仕様16.Enabled = True
            Else
                Radio壁複仕様16.Enabled = False
            End If
            If Val(KabeYoso(16, 6)) > 0 Then
                Radio壁複仕様17.Enabled = True
            Else
                Radio壁複仕様17.Enabled = False
            End If
            If Val(KabeYoso(17, 6)) > 0 Then
                Radio壁複仕様18.Enabled = True
            Else
                Radio壁複仕様18.Enabled = False
            End If
            If Val(KabeYoso(18, 6)) > 0 Then
                Radio壁複仕様19.Enabled = True
            Else
                Radio壁複仕様19.Enabled = False
            End If
            If Val(KabeYoso(19, 6)) > 0 Then
                Radio壁複仕様20.Enabled = True
            Else
                Radio壁複仕様20.Enabled = False
            End If
            ' The lettered buttons are switched off in this mode, so only the numbered set can be
            ' picked by the user.
            Radio壁複仕様A.Enabled = False
            Radio壁複仕様B.Enabled = False
            Radio壁複仕様C.Enabled = False
            Radio壁複仕様D.Enabled = False
            Radio壁複仕様E.Enabled = False
            Radio壁複仕様F.Enabled = False
            Radio壁複仕様G.Enabled = False
            Radio壁複仕様H.Enabled = False
            Radio壁複仕様I.Enabled = False
            Radio壁複仕様J.Enabled = False
            Radio壁複仕様K.Enabled = False
            Radio壁複仕様L.Enabled = False
            Radio壁複仕様M.Enabled = False
            Radio壁複仕様N.Enabled = False
            Radio壁複仕様O.Enabled = False
            Radio壁複仕様P.Enabled = False
            Radio壁複仕様Q.Enabled = False
            Radio壁複仕様R.Enabled = False
            Radio壁複仕様S.Enabled = False
            Radio壁複仕様T.Enabled = False

            ' Label壁複元初 holds a number from 1 to 20 naming the button to select; for example, text
            ' "5" checks Radio壁複仕様05. Any other value, including 0 from non-numeric text, checks
            ' nothing and leaves the earlier selection in place. Checking happens after enabling
            ' and does not depend on it, so a button whose KabeYoso row is 0 can still end up
            ' checked while disabled.
            If Val(Label壁複元初.Text) = 1 Then Radio壁複仕様01.Checked = True
            If Val(Label壁複元初.Text) = 2 Then Radio壁複仕様02.Checked = True
            If Val(Label壁複元初.Text) = 3 Then Radio壁複仕様03.Checked = True
            If Val(Label壁複元初.Text) = 4 Then Radio壁複仕様04.Checked = True
            If Val(Label壁複元初.Text) = 5 Then Radio壁複仕様05.Checked = True
            If Val(Label壁複元初.Text) = 6 Then Radio壁複仕様06.Checked = True
            If Val(Label壁複元初.Text) = 7 Then Radio壁複仕様07.Checked = True
            If Val(Label壁複元初.Text) = 8 Then Radio壁複仕様08.Checked = True
            If Val(Label壁複元初.Text) = 9 Then Radio壁複仕様09.Checked = True
            If Val(Label壁複元初.Text) = 10 Then Radio壁複仕様10.Checked = True
            If Val(Label壁複元初.Text) = 11 Then Radio壁複仕様11.Checked = True
            If Val(Label壁複元初.Text) = 12 Then Radio壁複仕様12.Checked = True
            If Val(Label壁複元初.Text) = 13 Then Radio壁複仕様13.Checked = True
            If Val(Label壁複元初.Text) = 14 Then Radio壁複仕様14.Checked = True
            If Val(Label壁複元初.Text) = 15 Then Radio壁複仕様15.Checked = True
            If Val(Label壁複元初.Text) = 16 Then Radio壁複仕様16.Checked = True
            If Val(Label壁複元初.Text) = 17 Then Radio壁複仕様17.Checked = True
            If Val(Label壁複元初.Text) = 18 Then Radio壁複仕様18.Checked = True
            If Val(Label壁複元初.Text) = 19 Then Radio壁複仕様19.Checked = True
            If Val(Label壁複元初.Text) = 20 Then Radio壁複仕様20.Checked = True
        ElseIf Radio壁複元後.Checked = True Then
            ' Same KabeYoso gating as the branch above, row i enabling button i+1; only the label
            ' used for preselection differs.
            If Val(KabeYoso(0, 6)) > 0 Then
                Radio壁複仕様01.Enabled = True
            Else
                Radio壁複仕様01.Enabled = False
            End If
            If Val(KabeYoso(1, 6)) > 0 Then
                Radio壁複仕様02.Enabled = True
            Else
                Radio壁複仕様02.Enabled = False
            End If
            If Val(KabeYoso(2, 6)) > 0 Then
                Radio壁複仕様03.Enabled = True
            Else
                Radio壁複仕様03.Enabled = False
            End If
            If Val(KabeYoso(3, 6)) > 0 Then
                Radio壁複仕様04.Enabled = True
            Else
                Radio壁複仕様04.Enabled = False
            End If
            If Val(KabeYoso(4, 6)) > 0 Then
                Radio壁複仕様05.Enabled = True
            Else
                Radio壁複仕様05.Enabled = False
            End If
            If Val(KabeYoso(5, 6)) > 0 Then
                Radio壁複仕様06.Enabled = True
            Else
                Radio壁複仕様06.Enabled = False
            End If
            If Val(KabeYoso(6, 6)) > 0 Then
                Radio壁複仕様07.Enabled = True
            Else
                Radio壁複仕様07.Enabled = False
            End If
            If Val(KabeYoso(7, 6)) > 0 Then
                Radio壁複仕様08.Enabled = True
            Else
                Radio壁複仕様08.Enabled = False
            End If
            If Val(KabeYoso(8, 6)) > 0 Then
                Radio壁複仕様09.Enabled = True
            Else
                Radio壁複仕様09.Enabled = False
            End If
            If Val(KabeYoso(9, 6)) > 0 Then
                Radio壁複仕様10.Enabled = True
            Else
                Radio壁複仕様10.Enabled = False
            End If
            If Val(KabeYoso(10, 6)) > 0 Then
                Radio壁複仕様11.Enabled = True
            Else
                Radio壁複仕様11.Enabled = False
            End If
            If Val(KabeYoso(11, 6)) > 0 Then
                Radio壁複仕様12.Enabled = True
            Else
                Radio壁複仕様12.Enabled = False
            End If
            If Val(KabeYoso(12, 6)) > 0 Then
                Radio壁複仕様13.Enabled = True
            Else
                Radio壁複仕様13.Enabled = False
            End If
            If Val(KabeYoso(13, 6)) > 0 Then
                Radio壁複仕様14.Enabled = True
            Else
                Radio壁複仕様14.Enabled = False
            End If
            If Val(KabeYoso(14, 6)) > 0 Then
                Radio壁複仕様15.Enabled = True
            Else
                Radio壁複仕様15.Enabled = False
            End If
            If Val(KabeYoso(15, 6)) > 0 Then
                Radio壁複仕様16.Enabled = True
            Else
                Radio壁複仕様16.Enabled = False
            End If
            If Val(KabeYoso(16, 6)) > 0 Then
                Radio壁複仕様17.Enabled = True
            Else
                Radio壁複仕様17.Enabled = False
            End If
            If Val(KabeYoso(17, 6)) > 0 Then
                Radio壁複仕様18.Enabled = True
            Else
                Radio壁複仕様18.Enabled = False
            End If
            If Val(KabeYoso(18, 6)) > 0 Then
                Radio壁複仕様19.Enabled = True
            Else
                Radio壁複仕様19.Enabled = False
            End If
            If Val(KabeYoso(19, 6)) > 0 Then
                Radio壁複仕様20.Enabled = True
            Else
                Radio壁複仕様20.Enabled = False
            End If
            Radio壁複仕様A.Enabled = False
            Radio壁複仕様B.Enabled = False
            Radio壁複仕様C.Enabled = False
            Radio壁複仕様D.Enabled = False
            Radio壁複仕様E.Enabled = False
            Radio壁複仕様F.Enabled = False
            Radio壁複仕様G.Enabled = False
            Radio壁複仕様H.Enabled = False
            Radio壁複仕様I.Enabled = False
            Radio壁複仕様J.Enabled = False
            Radio壁複仕様K.Enabled = False
            Radio壁複仕様L.Enabled = False
            Radio壁複仕様M.Enabled = False
            Radio壁複仕様N.Enabled = False
            Radio壁複仕様O.Enabled = False
            Radio壁複仕様P.Enabled = False
            Radio壁複仕様Q.Enabled = False
            Radio壁複仕様R.Enabled = False
            Radio壁複仕様S.Enabled = False
            Radio壁複仕様T.Enabled = False

            ' Label壁複元後 drives the preselection here with the same 1–20 mapping; for example, "12"
            ' checks Radio壁複仕様12. Values outside 1–20 select nothing.
            If Val(Label壁複元後.Text) = 1 Then Radio壁複仕様01.Checked = True
            If Val(Label壁複元後.Text) = 2 Then Radio壁複仕様02.Checked = True
            If Val(Label壁複元後.Text) = 3 Then Radio壁複仕様03.Checked = True
            If Val(Label壁複元後.Text) = 4 Then Radio壁複仕様04.Checked = True
            If Val(Label壁複元後.Text) = 5 Then Radio壁複仕様05.Checked = True
            If Val(Label壁複元後.Text) = 6 Then Radio壁複仕様06.Checked = True
            If Val(Label壁複元後.Text) = 7 Then Radio壁複仕様07.Checked = True
            If Val(Label壁複元後.Text) = 8 Then Radio壁複仕様08.Checked = True
            If Val(Label壁複元後.Text) = 9 Then Radio壁複仕様09.Checked = True
            If Val(Label壁複元後.Text) = 10 Then Radio壁複仕様10.Checked = True
            If Val(Label壁複元後.Text) = 11 Then Radio壁複仕様11.Checked = True
            If Val(Label壁複元後.Text) = 12 Then Radio壁複仕様12.Checked = True
            If Val(Label壁複元後.Text) = 13 Then Radio壁複仕様13.Checked = True
            If Val(Label壁複元後.Text) = 14 Then Radio壁複仕様14.Checked = True
            If Val(Label壁複元後.Text) = 15 Then Radio壁複仕様15.Checked = True
            If Val(Label壁複元後.Text) = 16 Then Radio壁複仕様16.Checked = True
            If Val(Label壁複元後.Text) = 17 Then Radio壁複仕様17.Checked = True
            If Val(Label壁複元後.Text) = 18 Then Radio壁複仕様18.Checked = True
            If Val(Label壁複元後.Text) = 19 Then Radio壁複仕様19.Checked = True
            If Val(Label壁複元後.Text) = 20 Then Radio壁複仕様20.Checked = True

        ElseIf Radio壁複先初.Checked = True Then
            ' In this mode the roles swap: every numbered button is disabled and every lettered
            ' one is enabled, with no KabeYoso check at all.
            Radio壁複仕様01.Enabled = False
            Radio壁複仕様02.Enabled = False
            Radio壁複仕様03.Enabled = False
            Radio壁複仕様04.Enabled = False
            Radio壁複仕様05.Enabled = False
            Radio壁複仕様06.Enabled = False
            Radio壁複仕様07.Enabled = False
            Radio壁複仕様08.Enabled = False
            Radio壁複仕様09.Enabled = False
            Radio壁複仕様10.Enabled = False
            Radio壁複仕様11.Enabled = False
            Radio壁複仕様12.Enabled = False
            Radio壁複仕様13.Enabled = False
            Radio壁複仕様14.Enabled = False
            Radio壁複仕様15.Enabled = False
            Radio壁複仕様16.Enabled = False
            Radio壁複仕様17.Enabled = False
            Radio壁複仕様18.Enabled = False
            Radio壁複仕様19.Enabled = False
            Radio壁複仕様20.Enabled = False
            Radio壁複仕様A.Enabled = True
            Radio壁複仕様B.Enabled = True
            Radio壁複仕様C.Enabled = True
            Radio壁複仕様D.Enabled = True
            Radio壁複仕様E.Enabled = True
            Radio壁複仕様F.Enabled = True
            Radio壁複仕様G.Enabled = True
            Radio壁複仕様H.Enabled = True
            Radio壁複仕様I.Enabled = True
            Radio壁複仕様J.Enabled = True
            Radio壁複仕様K.Enabled = True
            Radio壁複仕様L.Enabled = True
            Radio壁複仕様M.Enabled = True
            Radio壁複仕様N.Enabled = True
            Radio壁複仕様O.Enabled = True
            Radio壁複仕様P.Enabled = True
            Radio壁複仕様Q.Enabled = True
            Radio壁複仕様R.Enabled = True
            Radio壁複仕様S.Enabled = True
            Radio壁複仕様T.Enabled = True

            ' Label231 uses the range 21–40, offset by 20 from the letters: 21 checks A, 23 checks
            ' C, and 40 checks T. Values from 1 to 20, or anything else outside 21–40, select
            ' nothing.
            If Val(Label231.Text) = 21 Then Radio壁複仕様A.Checked = True
            If Val(Label231.Text) = 22 Then Radio壁複仕様B.Checked = True
            If Val(Label231.Text) = 23 Then Radio壁複仕様C.Checked = True
            If Val(Label231.Text) = 24 Then Radio壁複仕様D.Checked = True
            If Val(Label231.Text) = 25 Then Radio壁複仕様E.Checked = True
            If Val(Label231.Text) = 26 Then Radio壁複仕様F.Checked = True
            If Val(Label231.Text) = 27 Then Radio壁複仕様G.Checked = True
            If Val(Label231.Text) = 28 Then Radio壁複仕様H.Checked = True
            If Val(Label231.Text) = 29 Then Radio壁複仕様I.Checked = True
            If Val(Label231.Text) = 30 Then Radio壁複仕様J.Checked = True
            If Val(Label231.Text) = 31 Then Radio壁複仕様K.Checked = True
            If Val(Label231.Text) = 32 Then Radio壁複仕様L.Checked = True
            If Val(Label231.Text) = 33 Then Radio壁複仕様M.Checked = True
            If Val(Label231.Text) = 34 Then Radio壁複仕様N.Checked = True
            If Val(Label231.Text) = 35 Then Radio壁複仕様O.Checked = True
            If Val(Label231.Text) = 36 Then Radio壁複仕様P.Checked = True
            If Val(Label231.Text) = 37 Then Radio壁複仕様Q.Checked = True
            If Val(Label231.Text) = 38 Then Radio壁複仕様R.Checked = True
            If Val(Label231.Text) = 39 Then Radio壁複仕様S.Checked = True
            If Val(Label231.Text) = 40 Then Radio壁複仕様T.Checked = True

        End If
    End Sub
    ''' <summary>
    ''' Sets HokokusyoBango from whichever of the four report buttons is checked, adjusts the
    ''' designer fields for that choice, and then recalculates. If none of the four is checked,
    ''' HokokusyoBango keeps its old value and the layout is untouched, but the recalculation below
    ''' still runs.
    ''' </summary>
    Private Sub Radio報告書作成_CheckedChanged(sender As Object, e As EventArgs)
        ' Reports 1 and 3 share one layout. GroupBox50 is usable, and GroupBox51 and Label172 are
        ' hidden. Text設計資格 is restored to full width 345 and aligned with Text設計事名２, and the four
        ' Text焼津相談士 boxes are emptied.
        If Radio報告書１.Checked = True Then
            HokokusyoBango = 1
            GroupBox50.Enabled = True
            GroupBox51.Visible = False
            Label172.Visible = False
            Text設計資格.Width = 345
            Text設計資格.Left = Text設計事名２.Left
            Text焼津相談士１.Text = ""
            Text焼津相談士２.Text = ""
            Text焼津相談士３.Text = ""
            Text焼津相談士４.Text = ""
        ElseIf Radio報告書２.Checked = True Then
            HokokusyoBango = 2
            Text設計郵便.Text = ""
            Text設計住所１.Text = ""
            Text設計住所２.Text = ""
            Text設計事登録.Text = ""
            Text設計事名１.Text = ""
            Text設計事名２.Text = ""
            Text設計資格.Text = ""
            Text設計氏名.Text = ""
            Text設計電話.Text = ""
            Text設計資格.Width = 345
            Text設計資格.Left = Text設計事名２.Left
            Text焼津相談士１.Text = ""
            Text焼津相談士２.Text = ""
            Text焼津相談士３.Text = ""
            Text焼津相談士４.Text = ""
            GroupBox50.Enabled = False
            GroupBox51.Visible = False
            Label172.Visible = False
        ElseIf Radio報告書３.Checked = True Then
            HokokusyoBango = 3
            GroupBox50.Enabled = True
            GroupBox51.Visible = False
            Label172.Visible = False
            Text設計資格.Width = 345
            Text設計資格.Left = Text設計事名２.Left
            Text焼津相談士１.Text = ""
            Text焼津相談士２.Text = ""
            Text焼津相談士３.Text = ""
            Text焼津相談士４.Text = ""
        ElseIf Radio報告書４.Checked = True Then
            HokokusyoBango = 4
            GroupBox50.Enabled = True
            GroupBox51.Visible = True
            Label172.Visible = True
            Text設計資格.Width = 193
            Text設計資格.Left = 262
        End If

        ' The wait cursor covers the whole recalculation below and is set back to Default at the
        ' end of the handler.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor '20120606

        ' SaiKeisanCHK is True only while one of the recalculation routines runs and is set back
        ' to False right after. Any code that reads it during those calls therefore sees True, and
        ' sees False once this handler finishes.
        SaiKeisanCHK = True
        ' When LineCount is 0, no routine is called, although the flag and the cursor are still
        ' toggled around the empty step.
        If LineCount <> 0 Then '20120606
            ' TaiShindan = 1 chooses a routine by TairyokuKeisan: 2 calls HensinrituSantei, 3
            ' calls JusokuRituSantei, and any other value calls neither, leaving nothing
            ' recalculated.
            If TaiShindan = 1 Then
                If TairyokuKeisan = 2 Then
                    Call HensinrituSantei()
                ElseIf TairyokuKeisan = 3 Then
                    Call JusokuRituSantei()
                End If
            Else
                ' Every TaiShindan value other than 1, including 0, uses SeimituHensinrituSantei
                ' regardless of TairyokuKeisan.
                Call SeimituHensinrituSantei()
            End If
        End If
        SaiKeisanCHK = False
        ' Restores the normal cursor only after the flag is lowered, so the wait cursor lasts
        ' exactly as long as the recalculation step.
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
End Class
