' A Click handler shared by the three floor radio buttons: each button's Tag (0, 1 or 2)
' identifies it, highlights it and decides which floor index goes into KaiHyoji. What happens next
' depends on KekkaFormChk. In mode 0 it recounts with KanamonoKAZU and redraws with HyoIchiran. In
' modes 4 and 5 it rebuilds ListBox4 from insatu and refreshes 補正壁一覧.
Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    '変数===========================
    'プリントアウト枚数カウント

    'ボタン選択==============================

    Private Sub Radio階選択_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio２階.Click, Radio１階.Click, Radio３階.Click

        'ラジオボタン選択時==========================
        Radio１階.FlatStyle = FlatStyle.Standard
        Radio２階.FlatStyle = FlatStyle.Standard
        Radio３階.FlatStyle = FlatStyle.Standard

        ' All three were just reset to Standard, so at most one button, the one whose Tag matches,
        ' shows as Popup.
        If sender.tag = 0 Then Radio１階.FlatStyle = FlatStyle.Popup
        If sender.tag = 1 Then Radio２階.FlatStyle = FlatStyle.Popup
        If sender.tag = 2 Then Radio３階.FlatStyle = FlatStyle.Popup

        ' Mode 0 handles only Tags 0 and 1, but a Tag 2 click still falls through to the two
        ' redraw calls below.
        If KekkaFormChk = 0 Then
            Select Case sender.tag
                Case 0
                    '２階からの補正ボタン使える
                    If Radio１階.Checked = True Then
                        Panel1.HorizontalScroll.Value = 0
                        Panel1.VerticalScroll.Value = 0

                        KaiHyoji = 0

                        ' The correction button appears for floor 1 only when Kaidate is 1, and
                        ' choosing floor 2 hides it again.
                        If Kaidate = 1 Then
                            Button２階からの補正.Visible = True
                        End If
                    Else
                        Exit Sub
                    End If

                Case 1
                    If Radio２階.Checked = True Then
                        Panel1.HorizontalScroll.Value = 0
                        Panel1.VerticalScroll.Value = 0
                        KaiHyoji = 1
                        Button２階からの補正.Visible = False

                    Else
                        Exit Sub
                    End If
            End Select

            Call KanamonoKAZU()
            Call HyoIchiran()

        ElseIf KekkaFormChk = 4 Or KekkaFormChk = 5 Then
            Select Case sender.tag
                Case 0
                    If Radio１階.Checked = True Then
                        Panel1.HorizontalScroll.Value = 0
                        Panel1.VerticalScroll.Value = 0
                        KaiHyoji = 0
                    Else
                        Exit Sub
                    End If
                Case 1
                    If Radio２階.Checked = True Then
                        Panel1.HorizontalScroll.Value = 0
                        Panel1.VerticalScroll.Value = 0
                        KaiHyoji = 1
                    Else
                        Exit Sub
                    End If
                Case 2
                    If Radio３階.Checked = True Then
                        Panel1.HorizontalScroll.Value = 0
                        Panel1.VerticalScroll.Value = 0
                        KaiHyoji = 2
                    Else
                        Exit Sub
                    End If
            End Select

            ' Pcount is reset to 1 each time the floor changes in these modes.
            Pcount = 1
            ' ListBox4's items are replaced with a copy of insatu's list, not added to it.
            Call insatu.KabeSujiHoseiTyusyutu() : ListBox4.Items.Clear() : ListBox4.Items.AddRange(insatu.ListBox4.Items.Cast(Of Object).ToArray())

            ' With 20 items both paging buttons are disabled, and with 21 or more both are
            ' enabled.
            If ListBox4.Items.Count <= 20 Then
                Button前頁.Enabled = False
                Button次頁.Enabled = False
            Else
                Button前頁.Enabled = True
                Button次頁.Enabled = True
            End If

            Panel1.AutoScrollPosition = New Point(0, 0)
            Call 補正壁一覧()
        End If
        ' Focus moves to PictureBox1 after every click that is not stopped early, including modes
        ' other than 0, 4 and 5, where only the button styles change.
        PictureBox1.Select()

    End Sub

End Class
