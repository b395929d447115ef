' Reacts to option buttons and input boxes on the form, mostly by copying each button's numeric
' Tag into shared selection variables through late-bound `sender.tag`. The tatami-count buttons
' also lock the size boxes and fill them from GRID, or unlock them for direct entry. Choosing a
' wall specification sets both a zero-based and a one-based index and then rebuilds ListBox7 from
' the KabeYoso row. Move stores the form's position in the KoFormSettei row for the current
' WorkSentakuSyile mode. The text-box handlers select all text when TextSentakuChk is set.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checked is never tested, so this handler also runs for the button being cleared, and that
    ''' button's tag is written to TatamiMai as well.
    ''' </summary>
    Private Sub Radio帖数入力_CheckedChanged(sender As Object, e As EventArgs) Handles Radio帖数125.CheckedChanged, Radio帖数45.CheckedChanged, Radio帖数3v.CheckedChanged, Radio帖数3h.CheckedChanged, Radio帖数2.CheckedChanged, Radio帖数1v.CheckedChanged, Radio帖数1h.CheckedChanged, Radio帖数10v.CheckedChanged, Radio帖数10h.CheckedChanged, Radio帖数05.CheckedChanged, Radio帖数8.CheckedChanged, Radio帖数6v.CheckedChanged, Radio帖数6h.CheckedChanged, Radio帖数直.CheckedChanged

        TatamiMai = sender.tag

        ' Tag 0 is direct entry: it unlocks both size boxes, both adjustment boxes and Button1, 2,
        ' 4 and 5. The text already in the boxes stays as it was.
        If sender.tag = 0 Then
            '直接入力
            TextＸ方向長.Enabled = True
            TextＹ方向長.Enabled = True
            TextＸ方向増減.Enabled = True
            TextＹ方向増減.Enabled = True
            Button1.Enabled = True
            Button2.Enabled = True
            Button4.Enabled = True
            Button5.Enabled = True
        ElseIf sender.tag > 0 Then
            '帖数指定
            TextＸ方向長.Enabled = False
            TextＹ方向長.Enabled = False
            TextＸ方向増減.Enabled = False
            TextＹ方向増減.Enabled = False
            Button1.Enabled = False
            Button2.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = False

            ' Sizes are even multiples of GRID shown with one decimal. Tags 1, 4, 7, 10 and 13 are
            ' squares of 2, 4, 6, 8 and 10 grids. Each pair 2/3, 5/6, 8/9 and 11/12 is one
            ' rectangle in both orientations. For example, tag 5 with GRID 10 gives X "40.0" and Y
            ' "60.0".
            If sender.tag = 1 Then
                TextＸ方向長.Text = Format(GRID * 2, "0.0")
                TextＹ方向長.Text = Format(GRID * 2, "0.0")
            ElseIf sender.tag = 2 Then
                TextＸ方向長.Text = Format(GRID * 2, "0.0")
                TextＹ方向長.Text = Format(GRID * 4, "0.0")
            ElseIf sender.tag = 3 Then
                TextＸ方向長.Text = Format(GRID * 4, "0.0")
                TextＹ方向長.Text = Format(GRID * 2, "0.0")
            ElseIf sender.tag = 4 Then
                TextＸ方向長.Text = Format(GRID * 4, "0.0")
                TextＹ方向長.Text = Format(GRID * 4, "0.0")
            ElseIf sender.tag = 5 Then
                TextＸ方向長.Text = Format(GRID * 4, "0.0")
                TextＹ方向長.Text = Format(GRID * 6, "0.0")
            ElseIf sender.tag = 6 Then
                TextＸ方向長.Text = Format(GRID * 6, "0.0")
                TextＹ方向長.Text = Format(GRID * 4, "0.0")
            ElseIf sender.tag = 7 Then
                TextＸ方向長.Text = Format(GRID * 6, "0.0")
                TextＹ方向長.Text = Format(GRID * 6, "0.0")
            ElseIf sender.tag = 8 Then
                TextＸ方向長.Text = Format(GRID * 6, "0.0")
                TextＹ方向長.Text = Format(GRID * 8, "0.0")
            ElseIf sender.tag = 9 Then
                TextＸ方向長.Text = Format(GRID * 8, "0.0")
                TextＹ方向長.Text = Format(GRID * 6, "0.0")
            ElseIf sender.tag = 10 Then
                TextＸ方向長.Text = Format(GRID * 8, "0.0")
                TextＹ方向長.Text = Format(GRID * 8, "0.0")
            ElseIf sender.tag = 11 Then
                TextＸ方向長.Text = Format(GRID * 8, "0.0")
                TextＹ方向長.Text = Format(GRID * 10, "0.0")
            ElseIf sender.tag = 12 Then
                TextＸ方向長.Text = Format(GRID * 10, "0.0")
                TextＹ方向長.Text = Format(GRID * 8, "0.0")
            ElseIf sender.tag = 13 Then
                TextＸ方向長.Text = Format(GRID * 10, "0.0")
                TextＹ方向長.Text = Format(GRID * 10, "0.0")
            End If

        End If

    End Sub

    ''' <summary>
    ''' 壁仕様選択. The tag is the KabeYoso row (0 to 39) of the chosen specification: 設定 stores it
    ''' in column 9 as SentakukabeBango + 1, and numeric entry keeps it in SutiNyurokuData(5).
    ''' </summary>
    Private Sub Radio壁複仕様_CheckedChanged(sender As Object, e As EventArgs) Handles Radio壁複仕様01.CheckedChanged, Radio壁複仕様02.CheckedChanged, Radio壁複仕様03.CheckedChanged, Radio壁複仕様04.CheckedChanged, Radio壁複仕様05.CheckedChanged, Radio壁複仕様06.CheckedChanged, Radio壁複仕様07.CheckedChanged, Radio壁複仕様08.CheckedChanged, Radio壁複仕様09.CheckedChanged, Radio壁複仕様10.CheckedChanged, Radio壁複仕様11.CheckedChanged, Radio壁複仕様12.CheckedChanged, Radio壁複仕様13.CheckedChanged, Radio壁複仕様14.CheckedChanged, Radio壁複仕様15.CheckedChanged, Radio壁複仕様16.CheckedChanged, Radio壁複仕様17.CheckedChanged, Radio壁複仕様18.CheckedChanged, Radio壁複仕様19.CheckedChanged, Radio壁複仕様20.CheckedChanged, Radio壁複仕様A.CheckedChanged, Radio壁複仕様B.CheckedChanged, Radio壁複仕様C.CheckedChanged, Radio壁複仕様D.CheckedChanged, Radio壁複仕様E.CheckedChanged, Radio壁複仕様F.CheckedChanged, Radio壁複仕様G.CheckedChanged, Radio壁複仕様H.CheckedChanged, Radio壁複仕様I.CheckedChanged, Radio壁複仕様J.CheckedChanged, Radio壁複仕様K.CheckedChanged, Radio壁複仕様L.CheckedChanged, Radio壁複仕様M.CheckedChanged, Radio壁複仕様N.CheckedChanged, Radio壁複仕様O.CheckedChanged, Radio壁複仕様P.CheckedChanged, Radio壁複仕様Q.CheckedChanged, Radio壁複仕様R.CheckedChanged, Radio壁複仕様S.CheckedChanged, Radio壁複仕様T.CheckedChanged
        ' The three values hold the same choice in two bases. Tag 0 gives SentakukabeBango 0 and
        ' KabeSiyobango 1, and リスト７表示 subtracts 1 again to reach KabeYoso row 0.
        SentakukabeBango = sender.tag
        KabeSiyobango = sender.tag + 1
        SutiNyurokuData(5) = sender.tag
        リスト７表示()
    End Sub

    ''' <summary>
    ''' 劣化程度選択. Tags 1 to 3 are the codes a column stores in column 11 and a numeric-entry wall
    ''' in column 18.
    ''' </summary>
    Private Sub Radio劣変_CheckedChanged(sender As Object, e As EventArgs) Handles Radio劣変1.CheckedChanged, Radio劣変2.CheckedChanged, Radio劣変3.CheckedChanged
        ' Like every radio handler here, this one does not check Checked, so the button being
        ' cleared also writes its tag.
        W2RekaNo = sender.tag
    End Sub

    ''' <summary>
    ''' 基礎仕様選択. Tags 1 to 3 are the codes a numeric-entry wall stores in column 23.
    ''' </summary>
    Private Sub Radio基仕変_CheckedChanged(sender As Object, e As EventArgs) Handles Radio基仕変1.CheckedChanged, Radio基仕変2.CheckedChanged, Radio基仕変3.CheckedChanged
        W2KisoBunRui = sender.tag
    End Sub

    ''' <summary>
    ''' 接合部仕様選択. Tags 1 to 4 are the codes 設定 stores in column 16.
    ''' </summary>
    Private Sub Radio接仕変_CheckedChanged(sender As Object, e As EventArgs) Handles Radio接仕変1.CheckedChanged, Radio接仕変2.CheckedChanged, Radio接仕変3.CheckedChanged, Radio接仕変4.CheckedChanged
        W2SetugoNo = sender.tag
    End Sub

    ''' <summary>
    ''' 補正後の結果表示リスト: the chosen wall specification (KabeSiyobango, counted from 1) in the form
    ''' maincad's list uses. A wall with an opening under TaiShindan 1 shows the fixed strength.
    ''' </summary>
    Private Sub リスト７表示()
        Dim L_str1 As String
        Dim L_str2 As String

        ' The list is cleared before any test. If TaiShindan is neither 1 nor 2, or KabeSiyobango
        ' is outside 1 to 40, the list is left empty.
        ListBox7.Items.Clear()
        ' An opening option only matters under TaiShindan 1. Under TaiShindan 2 the table row is
        ' shown even when Radio開口幅2 is checked.
        If (TaiShindan = 1 And Radio開口幅2.Checked = False) Or TaiShindan = 2 Then
            If KabeSiyobango >= 1 And KabeSiyobango <= 40 Then
                L_str1 = KabeYoso(KabeSiyobango - 1, 6)
                ' An empty strength cell yields the bare label. The stiffness and wall-ratio parts
                ' are then skipped even if their own cells hold values.
                If L_str1 = "" Then
                    L_str2 = "基準耐力： "
                Else
                    ' Val reads the leading number, so "1.5" shows as "1.50" and text that is not
                    ' numeric shows as "0.00".
                    L_str2 = "基準耐力： " & Format(Val(L_str1), "0.00")
                    ' Stiffness is appended without Format, so it prints as Val returns it, such
                    ' as "2.5" rather than "2.50".
                    If TaiShindan = 2 Then L_str2 = L_str2 & "　　基準剛性： " & Val(KabeYoso(KabeSiyobango - 1, 11))
                    ' The wall ratio comes from column 16 and is added only when KanaKeisanCHK is
                    ' 1.
                    If KanaKeisanCHK = 1 Then L_str2 = L_str2 & "　　壁倍率： " & Format(Val(KabeYoso(KabeSiyobango - 1, 16)), "0.00")
                End If
                ListBox7.Items.Add(L_str2)
                ' Columns 0 to 2 are shown as raw text, and they are listed even when the strength
                ' cell is empty.
                ListBox7.Items.Add("外壁要素： " & KabeYoso(KabeSiyobango - 1, 0))
                ListBox7.Items.Add("軸組要素： " & KabeYoso(KabeSiyobango - 1, 1))
                ListBox7.Items.Add("内壁要素： " & KabeYoso(KabeSiyobango - 1, 2))
            End If
        ElseIf TaiShindan = 1 And Radio開口幅2.Checked = True Then
            ' Radio開口種1 is the window kind (W2KaikoBetu 1).
            If Radio開口種1.Checked = True Then
                ' These strengths are fixed strings. No KabeYoso row is read on this branch, so
                ' KabeSiyobango plays no part.
                ListBox7.Items.Add("基準耐力： 0.60")
            Else
                ListBox7.Items.Add("基準耐力： 0.30")
            End If
        End If
    End Sub

    ''' <summary>
    ''' 計算: recomputes the size and reference-point boxes of the picked element.
    ''' </summary>
    Private Sub Button計算_Click(sender As Object, e As EventArgs) Handles Button計算.Click
        ZahyoSantei()
    End Sub

    ''' <summary>
    ''' Keeps the position in this mode's KoFormSettei row, the rows FormClosing uses, when the user
    ''' moves the open form. Load places the form from those rows one coordinate at a time, before
    ''' the form is active, so its moves are not kept.
    ''' </summary>
    Private Sub zokuseihensyu_Move(sender As Object, e As EventArgs) Handles Me.Move
        If Form.ActiveForm IsNot Me Then Exit Sub
        ' Modes do not map to rows in order: 0→0, 1→1, 3→2, 4→3, 6→4, 2→5, 11→6. Any other mode
        ' stores nothing.
        If WorkSentakuSyile = 1 Then
            KoFormSettei(1, 0) = Me.Left
            KoFormSettei(1, 1) = Me.Top
        ElseIf WorkSentakuSyile = 0 Then
            KoFormSettei(0, 0) = Me.Left
            KoFormSettei(0, 1) = Me.Top
        ElseIf WorkSentakuSyile = 2 Then
            KoFormSettei(5, 0) = Me.Left
            KoFormSettei(5, 1) = Me.Top
        ElseIf WorkSentakuSyile = 3 Then
            KoFormSettei(2, 0) = Me.Left
            KoFormSettei(2, 1) = Me.Top
        ElseIf WorkSentakuSyile = 4 Then
            KoFormSettei(3, 0) = Me.Left
            KoFormSettei(3, 1) = Me.Top
        ElseIf WorkSentakuSyile = 6 Then
            KoFormSettei(4, 0) = Me.Left
            KoFormSettei(4, 1) = Me.Top
        ElseIf WorkSentakuSyile = 11 Then
            KoFormSettei(6, 0) = Me.Left
            KoFormSettei(6, 1) = Me.Top
        End If
    End Sub

    ''' <summary>
    ''' テキスト全選択: with TextSentakuChk on, entering or clicking an input box selects its text.
    ''' </summary>
    Private Sub Text全選択_Enter(sender As Object, e As EventArgs) Handles Text任意軸名.Enter, Text内面材要素高.Enter, Text制震金具1.Enter, Text制震金具2.Enter, Text制震金具3.Enter, Text回転角度.Enter, Text壁内法高.Enter, Text外面材要素高.Enter, Text斜め軸増減.Enter, Text斜め軸長.Enter, Text物置高.Enter, TextＸ座標オフセット.Enter, TextＸ座標基準.Enter, TextＸ方向増減.Enter, TextＸ方向長.Enter, TextＹ座標オフセット.Enter, TextＹ座標基準.Enter, TextＹ方向増減.Enter, TextＹ方向長.Enter
        ' SelectAll is resolved at run time on the late-bound sender. It works because every event
        ' wired here comes from one of the listed text boxes.
        If TextSentakuChk Then sender.SelectAll()
    End Sub

    ''' <summary>
    ''' Mouse counterpart of Text全選択_Enter, covering the same boxes under the same TextSentakuChk
    ''' switch.
    ''' </summary>
    Private Sub Text全選択_MouseDown(sender As Object, e As MouseEventArgs) Handles Text任意軸名.MouseDown, Text内面材要素高.MouseDown, Text制震金具1.MouseDown, Text制震金具2.MouseDown, Text制震金具3.MouseDown, Text回転角度.MouseDown, Text壁内法高.MouseDown, Text外面材要素高.MouseDown, Text斜め軸増減.MouseDown, Text斜め軸長.MouseDown, Text物置高.MouseDown, TextＸ座標オフセット.MouseDown, TextＸ座標基準.MouseDown, TextＸ方向増減.MouseDown, TextＸ方向長.MouseDown, TextＹ座標オフセット.MouseDown, TextＹ座標基準.MouseDown, TextＹ方向増減.MouseDown, TextＹ方向長.MouseDown
        If TextSentakuChk Then sender.SelectAll()
    End Sub

End Class
