' Handlers for an attribute-editing form that clear selection codes in the shared CadData table
' and keep several radio-button groups in sync with form-level state. Each group handler resets
' its buttons to the system Control color, highlights the checked choice in light cyan and, for
' most groups, copies the sender's Tag into a state variable such as Kijunten, SutiNyurokuData,
' YukaRitu or YukaZokuSei. The direction handler decides which reference-point radios are shown
' and which inputs are enabled. It then checks a reference radio, which raises the reference-point
' handler; that handler records the point and calls ZahyoSantei unless WorkStyle is 35.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form


    '　すでに選択されているラインを解除
    Private Sub TenSentakuKaijo()
        ' Rows are scanned from 1 to LineCount, so row 0 is never touched. Only rows whose column
        ' 7 holds 5 change. Column 0 picks the replacement: a row of kind 6 goes from 5 to 26, a
        ' row of kind 400 goes from 5 to 18, and all other rows keep their code.
        For i = 1 To LineCount
            If CadData(i, 7) = 5 And CadData(i, 0) = 6 Then
                CadData(i, 7) = 26
            ElseIf CadData(i, 7) = 5 And CadData(i, 0) = 400 Then
                CadData(i, 7) = 18
            End If
        Next
    End Sub
    ''' <summary>
    ''' Every row whose column 0 is 7 is reset, whatever its current state. Column 7 becomes 31 and
    ''' column 10 becomes 0, so none of those rows stays marked.
    ''' </summary>
    Private Sub HariSentakuKaijo()
        For i = 1 To LineCount
            If CadData(i, 0) = 7 Then
                CadData(i, 7) = 31
                CadData(i, 10) = 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' 基準点選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Radio基準点_CheckedChanged(sender As Object, e As EventArgs) Handles Radio基準ＲＤ.CheckedChanged, Radio基準ＣＤ.CheckedChanged, Radio基準ＬＤ.CheckedChanged, Radio基準ＲＭ.CheckedChanged, Radio基準ＣＭ.CheckedChanged, Radio基準ＬＭ.CheckedChanged, Radio基準ＲＵ.CheckedChanged, Radio基準ＣＵ.CheckedChanged, Radio基準ＬＵ.CheckedChanged


        ' Tag is read late-bound and Checked is not tested. A radio that is being unchecked also
        ' raises CheckedChanged, so it writes its own Tag here and below as well.
        Kijunten = sender.tag

        '属性選択編集中は以下を実行しない
        If WorkStyle <> 35 Then
            ' The point goes to slot 1 for the X direction or slot 2 for Y, and ZahyoSantei then
            ' recomputes from it. During attribute-selection editing (WorkStyle 35) neither the
            ' slots nor the coordinates change, so only Kijunten and the colors are updated.
            If RadioButtonＸ方向.Checked Then SutiNyurokuData(1) = sender.tag
            If RadioButtonＹ方向.Checked Then SutiNyurokuData(2) = sender.tag
            ZahyoSantei()
        End If


        ' All nine buttons are returned to the default color first, so only the current choice
        ' stays highlighted.
        Radio基準ＬＵ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＬＭ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＬＤ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＣＵ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＣＭ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＣＤ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＲＵ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＲＭ.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio基準ＲＤ.BackColor = Color.FromKnownColor(KnownColor.Control)

        '水平構面または床=1を選択、欠所補助線表示ありの場合
        '床選択の時はDXFのチェックがあるため区別する
        If WorkSentakuSyile = 0 And YukaHojosenChk = True Or WorkSentakuSyile = 1 Then
            ' VB's And binds tighter than Or, so this reads as (WorkSentakuSyile = 0 And
            ' YukaHojosenChk) Or WorkSentakuSyile = 1. For example, WorkSentakuSyile = 1 greys the
            ' center button even when YukaHojosenChk is False. If Tag is 0, the cyan set below
            ' replaces this grey.
            Radio基準ＣＭ.BackColor = Color.DarkGray
        End If

        ' Tag-to-button map: 8 LU, 3 LM, 7 LD, 1 CU, 0 CM, 2 CD, 5 RU, 4 RM, 6 RD. A Tag outside
        ' 0–8 leaves every button uncolored apart from the grey center.
        If sender.tag = 8 Then Radio基準ＬＵ.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 3 Then Radio基準ＬＭ.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 7 Then Radio基準ＬＤ.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 1 Then Radio基準ＣＵ.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 0 Then Radio基準ＣＭ.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 2 Then Radio基準ＣＤ.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 5 Then Radio基準ＲＵ.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 4 Then Radio基準ＲＭ.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 6 Then Radio基準ＲＤ.BackColor = Color.FromArgb(192, 255, 255)


    End Sub

    ''' <summary>
    ''' Ｘｙ方向選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadioButtonＸＹ方向_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonＸ方向.CheckedChanged, RadioButtonＹ方向.CheckedChanged

        ' Both direction buttons go back to Standard style. Each branch below then sets only the
        ' active one to Popup.
        RadioButtonＸ方向.FlatStyle = FlatStyle.Standard
        RadioButtonＹ方向.FlatStyle = FlatStyle.Standard

        ' Slot 0 stores the direction: 0 for X, 1 for Y. This line runs even for a Tag that
        ' matches neither branch.
        SutiNyurokuData(0) = sender.tag

        ' X direction shows only the middle-row side points, LM and RM, next to CM, whose
        ' visibility is never changed here. The X length, X change and buttons 1 and 4 are
        ' enabled, and the Y and diagonal change fields are reset to "0.0".
        If sender.tag = 0 Then
            Radio基準ＬＵ.Visible = False
            Radio基準ＬＭ.Visible = True
            Radio基準ＬＤ.Visible = False
            Radio基準ＣＵ.Visible = False
            Radio基準ＣＤ.Visible = False
            Radio基準ＲＵ.Visible = False
            Radio基準ＲＭ.Visible = True
            Radio基準ＲＤ.Visible = False
            '属性選択編集の場合
            If WorkSentakuSyile = 1 And WorkStyle = 35 Then
                ' In attribute-selection edit mode the side point saved in slot 1 is restored, and
                ' slot 4 is cleared. If slot 1 holds neither 3 nor 4, no reference radio is
                ' checked here.
                If SutiNyurokuData(1) = 3 Then Radio基準ＬＭ.Checked = True
                If SutiNyurokuData(1) = 4 Then Radio基準ＲＭ.Checked = True
                SutiNyurokuData(4) = 0
            Else
                ' Checking CM raises the reference-point handler, which stores Tag 0 and
                ' recalculates. If CM is already checked, Checked does not change, so no event is
                ' raised and nothing is recalculated.
                Radio基準ＣＭ.Checked = True
            End If
            TextＸ方向長.Enabled = True
            TextＹ方向長.Enabled = False
            Text斜め軸長.Enabled = False
            Button7.Enabled = False
            Label4.Enabled = False
            TextＸ方向増減.Enabled = True
            TextＹ方向増減.Enabled = False
            TextＹ方向増減.Text = "0.0"
            Text斜め軸増減.Enabled = False
            Text斜め軸増減.Text = "0.0"
            Button1.Enabled = True
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = True
            Button5.Enabled = False
            Button6.Enabled = False
            RadioButtonＸ方向.FlatStyle = FlatStyle.Popup

        ElseIf sender.tag = 1 Then
            ' Y direction mirrors the X branch. Only the center-column points CU and CD are shown,
            ' the Y inputs and buttons 2 and 5 are enabled, and the X and diagonal change fields
            ' are reset to "0.0".
            Radio基準ＬＵ.Visible = False
            Radio基準ＬＭ.Visible = False
            Radio基準ＬＤ.Visible = False
            Radio基準ＣＵ.Visible = True
            Radio基準ＣＤ.Visible = True
            Radio基準ＲＵ.Visible = False
            Radio基準ＲＭ.Visible = False
            Radio基準ＲＤ.Visible = False

            '属性選択編集の場合
            If WorkSentakuSyile = 1 And WorkStyle = 35 Then
                ' The point saved in slot 2 (1 for CU, 2 for CD) is restored, and slot 3 is
                ' cleared. Any other value leaves the check unchanged.
                If SutiNyurokuData(2) = 1 Then Radio基準ＣＵ.Checked = True
                If SutiNyurokuData(2) = 2 Then Radio基準ＣＤ.Checked = True
                SutiNyurokuData(3) = 0
            Else
                Radio基準ＣＭ.Checked = True
            End If
            TextＸ方向長.Enabled = False
            TextＹ方向長.Enabled = True
            Text斜め軸長.Enabled = False
            Button7.Enabled = False
            Label4.Enabled = False
            TextＸ方向増減.Enabled = False
            TextＸ方向増減.Text = "0.0"
            TextＹ方向増減.Enabled = True
            Text斜め軸増減.Enabled = False
            Text斜め軸増減.Text = "0.0"
            Button1.Enabled = False
            Button2.Enabled = True
            Button3.Enabled = False
            Button4.Enabled = False
            Button5.Enabled = True
            Button6.Enabled = False
            RadioButtonＹ方向.FlatStyle = FlatStyle.Popup

        End If
        '床属性情報の線選択編集モードの場合、寸尺クリアーしない
        If WorkSentakuSyile = 1 And WorkStyle = 35 Then
        Else
            ' Outside line-selection editing of floor attributes, switching direction discards the
            ' entered lengths. In that mode the existing values are kept so the line being edited
            ' keeps its dimensions.
            TextＸ方向長.Text = "0.0"
            TextＹ方向長.Text = "0.0"
            Text斜め軸長.Text = "0.0"
        End If

    End Sub

    ''' <summary>
    ''' 筋かい変更
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Radio筋かい変更_CheckedChanged(sender As Object, e As EventArgs) Handles Radio筋かい変更有.CheckedChanged, Radio筋かい変更無.CheckedChanged
        ' Tag 0 highlights the "无" option and any other Tag highlights "有". Only the colors
        ' change; no state is stored.
        If sender.tag = 0 Then
            Radio筋かい変更無.BackColor = Color.FromArgb(192, 255, 255)
            Radio筋かい変更有.BackColor = Color.FromKnownColor(KnownColor.Control)
        Else
            Radio筋かい変更無.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio筋かい変更有.BackColor = Color.FromArgb(192, 255, 255)
        End If

    End Sub


    ''' <summary>
    ''' 面材選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Radio水平構面仕様_CheckedChanged(sender As Object, e As EventArgs) Handles Radio面材０.CheckedChanged, Radio面材１６.CheckedChanged, Radio面材１５.CheckedChanged, Radio面材１４.CheckedChanged, Radio面材１３.CheckedChanged, Radio面材１２.CheckedChanged, Radio面材１１.CheckedChanged, Radio面材１０.CheckedChanged, Radio面材９.CheckedChanged, Radio面材７.CheckedChanged, Radio面材６.CheckedChanged, Radio面材５.CheckedChanged, Radio面材４.CheckedChanged, Radio面材３.CheckedChanged, Radio面材２.CheckedChanged, Radio面材８.CheckedChanged, Radio面材１.CheckedChanged, Radio面材２１.CheckedChanged, Radio面材２０.CheckedChanged, Radio面材１９.CheckedChanged, Radio面材１８.CheckedChanged, Radio面材１７.CheckedChanged

        '選択が切り替わった時の処理
        Radio面材１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材４.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材５.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材６.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材７.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材８.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材９.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１０.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１１.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１２.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１３.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１４.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１５.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１６.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材０.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１７.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１８.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材１９.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材２０.BackColor = Color.FromKnownColor(KnownColor.Control)
        Radio面材２１.BackColor = Color.FromKnownColor(KnownColor.Control)


        ' YukaRitu is taken from the selected Tag. For Tags 0–15, Tag n highlights button n+1, so
        ' Tag 3 highlights Radio面材４ and sets YukaRitu to 1.4. Tag 16 highlights Radio面材０ and sets
        ' 0. A Tag outside 0–21 leaves every button uncolored and YukaRitu unchanged.
        Select Case sender.tag
            Case 0
                Radio面材１.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 2
            Case 1
                Radio面材２.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 1.6
            Case 2
                Radio面材３.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 1
            Case 3
                Radio面材４.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 1.4
            Case 4
                Radio面材５.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 1.12
            Case 5
                Radio面材６.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.7
            Case 6
                Radio面材７.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 3
            Case 7
                Radio面材８.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 1.2
            Case 8
                Radio面材９.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.39
            Case 9
                Radio面材１０.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.3
            Case 10
                Radio面材１１.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.26
            Case 11
                Radio面材１２.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.24
            Case 12
                Radio面材１３.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.7
            Case 13
                Radio面材１４.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.5
            Case 14
                Radio面材１５.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.2
            Case 15
                Radio面材１６.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0.1
            Case 16
                Radio面材０.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = 0
            Case 17
                Radio面材１７.BackColor = Color.FromArgb(192, 255, 255)
                ' Tags 17–21 read column 1 of TokuYukaSiyo rows 0–4 (row = Tag − 17). The value is
                ' copied when the radio is checked, so a later change to the table takes effect
                ' only when the button is checked again.
                YukaRitu = TokuYukaSiyo(0, 1)
            Case 18
                Radio面材１８.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = TokuYukaSiyo(1, 1)
            Case 19
                Radio面材１９.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = TokuYukaSiyo(2, 1)
            Case 20
                Radio面材２０.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = TokuYukaSiyo(3, 1)
            Case 21
                Radio面材２１.BackColor = Color.FromArgb(192, 255, 255)
                YukaRitu = TokuYukaSiyo(4, 1)

        End Select
    End Sub

    ''' <summary>
    ''' 床軸線属性モード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Radio床属性_CheckedChanged(sender As Object, e As EventArgs) Handles Radio面積重心考慮無.CheckedChanged, Radio面積考慮有重心考慮無.CheckedChanged, Radio面積重心考慮有.CheckedChanged

        '選択が切り替わった時の処理
        YukaZokuSei = sender.tag


    End Sub

    ''' <summary>
    ''' 床複数選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton13.CheckedChanged, RadioButton12.CheckedChanged, RadioButton11.CheckedChanged, RadioButton10.CheckedChanged, RadioButton9.CheckedChanged


        ' This group only gets highlighted here; no state variable is set from its Tag.
        RadioButton9.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioButton10.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioButton11.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioButton12.BackColor = Color.FromKnownColor(KnownColor.Control)
        RadioButton13.BackColor = Color.FromKnownColor(KnownColor.Control)

        ' Tags 3–7 map in order to RadioButton9–RadioButton13. Any other Tag leaves all five
        ' buttons uncolored.
        If sender.tag = 3 Then RadioButton9.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 4 Then RadioButton10.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 5 Then RadioButton11.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 6 Then RadioButton12.BackColor = Color.FromArgb(192, 255, 255)
        If sender.tag = 7 Then RadioButton13.BackColor = Color.FromArgb(192, 255, 255)


    End Sub

End Class
