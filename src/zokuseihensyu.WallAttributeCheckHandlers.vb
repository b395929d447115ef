' Handlers for the check boxes and radio buttons that edit one wall's attributes on this form.
' Each attribute check box enables its own controls and, when checked, preloads them from the
' current row CadData(WWorkLine, ...); when unchecked, it disables and clears them. The opening
' width and opening type radios keep the shared W2KaikoHaba and W2KaikoBetu values in step with
' the buttons and refresh through リスト７表示. 耐力壁文字列検索2 sets the shared KabeMojiChk2 flag, which the
' width handler reads before it allows an opening. Setting Checked in code fires these same
' handlers again, so the order of assignments inside them matters.
Option Strict Off
Option Explicit On

Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both width radios are wired here, so one click runs this twice, once for each radio, and
    ''' each run acts only on the current Checked state. When neither radio is checked, neither
    ''' branch runs and only the list is refreshed.
    ''' </summary>
    Private Sub Radio開口幅_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio開口幅2.CheckedChanged, Radio開口幅1.CheckedChanged
        If Radio開口幅1.Checked = True Then '片引きor引違い
            ' Unchecking the type radios fires Radio開口種_CheckedChanged, which writes W2KaikoBetu
            ' from the sender's Tag, so the zero reset below must come after these lines or it
            ' would be overwritten.
            Radio開口種1.Checked = False
            Radio開口種2.Checked = False
            Radio開口種1.Enabled = False
            Radio開口種2.Enabled = False
            W2KaikoHaba = 0
            W2KaikoBetu = 0
        ElseIf Radio開口幅2.Checked = True Then
            耐力壁文字列検索2()
            ' Reverting to option 1 re-enters this handler through CheckedChanged, and those
            ' nested calls clear the type radios and refresh the list, so this call can exit at
            ' once.
            If KabeMojiChk2 = True Then
                MessageBox.Show("「筋かい」と書かれている壁は、有開口壁に設定できません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Radio開口幅1.Checked = True
                Exit Sub
            End If
            Radio開口種1.Enabled = True
            Radio開口種2.Enabled = True
            W2KaikoHaba = 1
            ' A type is chosen only when none is recorded yet. Checking Radio開口種1 also runs the
            ' type handler, which sets W2KaikoBetu from that radio's Tag.
            If W2KaikoBetu = 0 Then
                Radio開口種1.Checked = True
                W2KaikoBetu = 1
            End If
        End If
        リスト７表示()
    End Sub

    ''' <summary>
    ''' Runs on both check and uncheck, so after a switch W2KaikoBetu holds the value from whichever
    ''' event fired last.
    ''' </summary>
    Private Sub Radio開口種_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio開口種2.CheckedChanged, Radio開口種1.CheckedChanged
        Radio開口種1.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        Radio開口種2.FlatStyle = System.Windows.Forms.FlatStyle.Standard
        ' With Option Strict Off, the Tag is late-bound and converted to a number. For example, a
        ' Tag of 1 gives W2KaikoBetu = 2.
        W2KaikoBetu = sender.tag + 1
        リスト７表示()
    End Sub

    ''' <summary>
    ''' Column 16 of the current row selects joint option 2, 3 or 4. Any other value, including an
    ''' empty cell (Val gives 0), selects option 1.
    ''' </summary>
    Private Sub Check接合部仕様_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check接合部仕様.CheckedChanged
        If Check接合部仕様.Checked = True Then
            Radio接仕変1.Enabled = True
            Radio接仕変2.Enabled = True
            Radio接仕変3.Enabled = True
            Radio接仕変4.Enabled = True
            If Val(CadData(WWorkLine, 16)) = 2 Then
                Radio接仕変2.Checked = True
            Else
                If Val(CadData(WWorkLine, 16)) = 3 Then
                    Radio接仕変3.Checked = True
                Else
                    If Val(CadData(WWorkLine, 16)) = 4 Then
                        Radio接仕変4.Checked = True
                    Else
                        Radio接仕変1.Checked = True
                    End If
                End If
            End If
            ' Column 25 equal to 1 checks the repair box. Other values leave it as it is, and the
            ' unchecked branch has already cleared it.
            If Val(CadData(WWorkLine, 25)) = 1 Then
                Check接仕変改修.Checked = True
            End If
        Else
            Radio接仕変1.Enabled = False
            Radio接仕変2.Enabled = False
            Radio接仕変3.Enabled = False
            Radio接仕変4.Enabled = False
            Radio接仕変1.Checked = False
            Radio接仕変2.Checked = False
            Radio接仕変3.Checked = False
            Radio接仕変4.Checked = False
            Check接仕変改修.Checked = False
            Check接仕変改修.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the three foundation options and preloads them from the row. Unchecking disables and
    ''' clears both the options and the repair box.
    ''' </summary>
    Private Sub Check基礎仕様_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check基礎仕様.CheckedChanged
        If Check基礎仕様.Checked = True Then
            Radio基仕変1.Enabled = True
            Radio基仕変2.Enabled = True
            Radio基仕変3.Enabled = True
            ' Column 23 holds the foundation specification 2 or 3. Anything else selects option 1.
            If Val(CadData(WWorkLine, 23)) = 2 Then
                Radio基仕変2.Checked = True
            Else
                If Val(CadData(WWorkLine, 23)) = 3 Then
                    Radio基仕変3.Checked = True
                Else
                    Radio基仕変1.Checked = True
                End If
            End If
            ' Column 26 equal to 1 checks the foundation repair box. Otherwise its current state
            ' is kept.
            If Val(CadData(WWorkLine, 26)) = 1 Then
                Check基仕変改修.Checked = True
            End If
        Else
            Radio基仕変1.Enabled = False
            Radio基仕変2.Enabled = False
            Radio基仕変3.Enabled = False
            Radio基仕変1.Checked = False
            Radio基仕変2.Checked = False
            Radio基仕変3.Checked = False
            Check基仕変改修.Checked = False
            Check基仕変改修.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the joint and foundation handlers. Column 18 selects deterioration option 2
    ''' or 3 (anything else selects 1), and column 24 equal to 1 checks the repair box.
    ''' </summary>
    Private Sub Check劣化程度_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check劣化程度.CheckedChanged
        If Check劣化程度.Checked = True Then
            Radio劣変1.Enabled = True
            Radio劣変2.Enabled = True
            Radio劣変3.Enabled = True
            If Val(CadData(WWorkLine, 18)) = 2 Then
                Radio劣変2.Checked = True
            Else
                If Val(CadData(WWorkLine, 18)) = 3 Then
                    Radio劣変3.Checked = True
                Else
                    Radio劣変1.Checked = True
                End If
            End If
            If Val(CadData(WWorkLine, 24)) = 1 Then
                Check劣変改修.Checked = True
            End If
        Else
            Radio劣変1.Enabled = False
            Radio劣変2.Enabled = False
            Radio劣変3.Enabled = False
            Check劣変改修.Enabled = False
            Radio劣変1.Checked = False
            Radio劣変2.Checked = False
            Radio劣変3.Checked = False
            Check劣変改修.Checked = False
            Check劣変改修.Enabled = False
        End If
    End Sub

    Private Sub Check壁内法高_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check壁内法高.CheckedChanged
        If Check壁内法高.Checked = True Then
            Text壁内法高.Enabled = True
            ' A column 32 value below 1, including empty or 0, means no height is stored, so a
            ' default is taken from UtinoriKabeTaka indexed by column 8. Column 8 values other
            ' than 1–3 leave the text box unchanged.
            If Val(CadData(WWorkLine, 32)) < 1 Then
                ' Under Option Strict Off, the cell is compared with the number without Val and
                ' converted implicitly.
                If CadData(WWorkLine, 8) = 1 Then
                    Text壁内法高.Text = CStr(UtinoriKabeTaka(1))
                End If
                If CadData(WWorkLine, 8) = 2 Then
                    Text壁内法高.Text = CStr(UtinoriKabeTaka(2))
                End If
                If CadData(WWorkLine, 8) = 3 Then
                    Text壁内法高.Text = CStr(UtinoriKabeTaka(3))
                End If
            Else
                ' A stored height is shown with three decimals. For example, "2.4" becomes
                ' "2.400".
                Text壁内法高.Text = Format(Val(CadData(WWorkLine, 32)), "0.000")
            End If
            Label22.Enabled = True
        Else
            Text壁内法高.Enabled = False
            Text壁内法高.Text = ""
            Label22.Enabled = False
        End If
    End Sub

    Private Sub Check外面材要素高_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check外面材要素高.CheckedChanged
        ' The element height can be edited only when column 3 of the KabeYoso row for the selected
        ' spec is above 0. The row index is KabeSiyobango - 1, so spec 1 reads row 0.
        If (Val(KabeYoso(KabeSiyobango - 1, 3)) > 0) Then
            If Check外面材要素高.Checked = True Then
                Text外面材要素高.Enabled = True
                'リスト用
                If (Val(CadData(WWorkLine, 35)) = 0) Then
                    Text外面材要素高.Text = ""
                Else
                    Text外面材要素高.Text = Format(Val(CadData(WWorkLine, 35)), "0.000")
                End If

                Label25.Enabled = True
            Else
                Text外面材要素高.Enabled = False
                Text外面材要素高.Text = ""
                Label25.Enabled = False
            End If
        Else
            ' Forcing the box off re-fires this handler. That pass reaches this same line with no
            ' further change, so it does not loop.
            Check外面材要素高.Checked = False
        End If
    End Sub

    Private Sub Check内面材要素高_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check内面材要素高.CheckedChanged
        ' Same rule as the outer element height, but it tests column 5 of the KabeYoso row and
        ' reads the stored value from CadData column 36.
        If (Val(KabeYoso(KabeSiyobango - 1, 5)) > 0) Then
            If Check内面材要素高.Checked = True Then
                Text内面材要素高.Enabled = True
                ' Text内面材要素高     リスト用
                If (Val(CadData(WWorkLine, 36)) = 0) Then
                    Text内面材要素高.Text = ""
                Else
                    Text内面材要素高.Text = Format(Val(CadData(WWorkLine, 36)), "0.000")
                End If
                Label26.Enabled = True
            Else
                Text内面材要素高.Enabled = False
                Text内面材要素高.Text = ""
                Label26.Enabled = False
            End If
        Else
            Check内面材要素高.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Sets KabeMojiChk2 when the name in column 1 of the KabeYoso row for the checked spec radio
    ''' contains "筋かい". Radios 01–20 map to rows 0–19 and A–T map to rows 20–39. If no radio is
    ''' checked, KabeSiyou stays empty and the flag stays False.
    ''' </summary>
    Private Sub 耐力壁文字列検索2()
        Dim KabeSiyou As String = ""
        KabeMojiChk2 = False
        If Radio壁複仕様01.Checked = True Then KabeSiyou = KabeYoso(0, 1)
        If Radio壁複仕様02.Checked = True Then KabeSiyou = KabeYoso(1, 1)
        If Radio壁複仕様03.Checked = True Then KabeSiyou = KabeYoso(2, 1)
        If Radio壁複仕様04.Checked = True Then KabeSiyou = KabeYoso(3, 1)
        If Radio壁複仕様05.Checked = True Then KabeSiyou = KabeYoso(4, 1)
        If Radio壁複仕様06.Checked = True Then KabeSiyou = KabeYoso(5, 1)
        If Radio壁複仕様07.Checked = True Then KabeSiyou = KabeYoso(6, 1)
        If Radio壁複仕様08.Checked = True Then KabeSiyou = KabeYoso(7, 1)
        If Radio壁複仕様09.Checked = True Then KabeSiyou = KabeYoso(8, 1)
        If Radio壁複仕様10.Checked = True Then KabeSiyou = KabeYoso(9, 1)
        If Radio壁複仕様11.Checked = True Then KabeSiyou = KabeYoso(10, 1)
        If Radio壁複仕様12.Checked = True Then KabeSiyou = KabeYoso(11, 1)
        If Radio壁複仕様13.Checked = True Then KabeSiyou = KabeYoso(12, 1)
        If Radio壁複仕様14.Checked = True Then KabeSiyou = KabeYoso(13, 1)
        If Radio壁複仕様15.Checked = True Then KabeSiyou = KabeYoso(14, 1)
        If Radio壁複仕様16.Checked = True Then KabeSiyou = KabeYoso(15, 1)
        If Radio壁複仕様17.Checked = True Then KabeSiyou = KabeYoso(16, 1)
        If Radio壁複仕様18.Checked = True Then KabeSiyou = KabeYoso(17, 1)
        If Radio壁複仕様19.Checked = True Then KabeSiyou = KabeYoso(18, 1)
        If Radio壁複仕様20.Checked = True Then KabeSiyou = KabeYoso(19, 1)

        If Radio壁複仕様A.Checked = True Then KabeSiyou = KabeYoso(20, 1)
        If Radio壁複仕様B.Checked = True Then KabeSiyou = KabeYoso(21, 1)
        If Radio壁複仕様C.Checked = True Then KabeSiyou = KabeYoso(22, 1)
        If Radio壁複仕様D.Checked = True Then KabeSiyou = KabeYoso(23, 1)
        If Radio壁複仕様E.Checked = True Then KabeSiyou = KabeYoso(24, 1)
        If Radio壁複仕様F.Checked = True Then KabeSiyou = KabeYoso(25, 1)
        If Radio壁複仕様G.Checked = True Then KabeSiyou = KabeYoso(26, 1)
        If Radio壁複仕様H.Checked = True Then KabeSiyou = KabeYoso(27, 1)
        If Radio壁複仕様I.Checked = True Then KabeSiyou = KabeYoso(28, 1)
        If Radio壁複仕様J.Checked = True Then KabeSiyou = KabeYoso(29, 1)
        If Radio壁複仕様K.Checked = True Then KabeSiyou = KabeYoso(30, 1)
        If Radio壁複仕様L.Checked = True Then KabeSiyou = KabeYoso(31, 1)
        If Radio壁複仕様M.Checked = True Then KabeSiyou = KabeYoso(32, 1)
        If Radio壁複仕様N.Checked = True Then KabeSiyou = KabeYoso(33, 1)
        If Radio壁複仕様O.Checked = True Then KabeSiyou = KabeYoso(34, 1)
        If Radio壁複仕様P.Checked = True Then KabeSiyou = KabeYoso(35, 1)
        If Radio壁複仕様Q.Checked = True Then KabeSiyou = KabeYoso(36, 1)
        If Radio壁複仕様R.Checked = True Then KabeSiyou = KabeYoso(37, 1)
        If Radio壁複仕様S.Checked = True Then KabeSiyou = KabeYoso(38, 1)
        If Radio壁複仕様T.Checked = True Then KabeSiyou = KabeYoso(39, 1)

        ' InStr returns the 1-based position of the substring, or 0 when it is absent, so any
        ' match sets the flag.
        If InStr(KabeSiyou, "筋かい") > 0 Then
            KabeMojiChk2 = True
        End If
    End Sub


    ''' <summary>
    ''' When checked, the work is handed to 壁仕様確認. When unchecked, all 40 spec radios are disabled,
    ''' but their Checked state is kept, so 耐力壁文字列検索2 still sees the last choice.
    ''' </summary>
    Private Sub Check壁番号_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check壁番号.CheckedChanged
        If Check壁番号.Checked = True Then
            壁仕様確認()
        Else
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
        End If
    End Sub

    Private Sub Check開口低減の根拠_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Check開口低減の根拠.CheckedChanged
        If Check開口低減の根拠.Checked = True Then
            GroupBox3.Enabled = True
            GroupBox4.Enabled = True
            ' Column 20 of the row holds the opening width choice: 0 selects option 1, 1 selects
            ' option 2, and other values change no radio.
            If Val(CadData(WWorkLine, 20)) = 0 Then '片引きor引違い
                Radio開口幅1.Checked = True
                Radio開口種1.Checked = False
                Radio開口種2.Checked = False
            Else
                If Val(CadData(WWorkLine, 20)) = 1 Then
                    ' Checking this runs Radio開口幅_CheckedChanged, which may show the brace message
                    ' and revert to option 1, or may default the type to 1. The column 21 checks
                    ' below then select type 1 or 2 from the stored data.
                    Radio開口幅2.Checked = True
                    If Val(CadData(WWorkLine, 21)) = 1 Then
                        Radio開口種1.Checked = True
                    End If
                    If Val(CadData(WWorkLine, 21)) = 2 Then
                        Radio開口種2.Checked = True
                    End If
                End If
            End If
        Else
            GroupBox3.Enabled = False
            GroupBox4.Enabled = False
            ' Clearing these fires the width and type handlers. With neither width radio checked,
            ' the width handler only refreshes the list.
            Radio開口幅1.Checked = False
            Radio開口幅2.Checked = False
            Radio開口種1.Checked = False
            Radio開口種2.Checked = False
        End If
    End Sub

End Class
