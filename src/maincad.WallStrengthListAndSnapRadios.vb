' Fills ListBox7 with the 基準耐力 summary for the current WorkStyle, and handles three groups of
' radio buttons on the maincad form: snap mode, grid division and floor selection. The table
' lookup maps the WorkStyle number onto a row of KabeYoso. Each radio handler first resets every
' button in its group to FlatStyle.Standard. It then uses sender.Tag to find the button that
' raised the event, marks it with Popup and updates the shared state (PointStyle, GridBunkatu,
' GenHasiraKabeHyoji/GenHasiraKabeNo) before redrawing the board through GamenSaihyoji or
' GamenSaiHyoji2.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid division count, set here only to 2, 3, 4 or 6 by the division radio handler, and 0
    ''' until one of those buttons fires a checked event.
    ''' </summary>
    Dim GridBunkatu As Integer

    ''' <summary>
    ''' Rebuilds ListBox7 from scratch. The first line holds 基準耐力 and, depending on TaiShindan and
    ''' KanaKeisanCHK, 基準剛性 and 壁倍率; three element lines follow. If no branch matches, the list is
    ''' simply left empty.
    ''' </summary>
    Private Sub リスト７表示()
        '補正後の結果表示リスト

        Dim caseno As Integer
        Dim L_str1 As String
        Dim L_str2 As String
        L_str1 = ""
        L_str2 = ""

        ' Val returns 0 for non-numeric text, which matches no range below, so the list ends up
        ' cleared and empty.
        caseno = Val(WorkStyle)

        ListBox7.Items.Clear()
        ' Table-based output applies when TaiShindan is 2, or when it is 1 with Radio精密開口無
        ' checked. TaiShindan 1 with Radio精密開口有 falls to the fixed-value branch further down.
        If (TaiShindan = 1 And Radio精密開口無.Checked = True) Or TaiShindan = 2 Then

            ' WorkStyle 8 to 17 maps to KabeYoso rows 0 to 9, e.g. caseno 12 reads row 4.
            If caseno >= 8 And caseno <= 17 Then

                ' Column 6 holds the strength. When it is empty only the bare label is shown, and
                ' the rigidity and ratio columns are not read at all.
                L_str1 = KabeYoso(caseno - 8, 6)
                If L_str1 = "" Then
                    L_str2 = "基準耐力： "
                Else
                    L_str2 = "基準耐力： " & Format(Val(L_str1), "0.00")
                    ' Unlike the strength and ratio, the rigidity from column 11 is appended
                    ' through Val's default string conversion, without a "0.00" format.
                    If TaiShindan = 2 Then L_str2 = L_str2 & "　　基準剛性： " & Val(KabeYoso(caseno - 8, 11))
                    If KanaKeisanCHK = 1 Then L_str2 = L_str2 & "　　壁倍率： " & Format(Val(KabeYoso(caseno - 8, 16)), "0.00")
                End If
                ListBox7.Items.Add(L_str2)

                ' Columns 0, 1 and 2 always add one line each, with an empty label when the cell
                ' is empty, so a matched row always yields four list lines.
                If KabeYoso(caseno - 8, 0) = "" Then
                    ListBox7.Items.Add("外壁要素： ")
                Else
                    ListBox7.Items.Add("外壁要素： " & KabeYoso(caseno - 8, 0))
                End If

                If KabeYoso(caseno - 8, 1) = "" Then
                    ListBox7.Items.Add("軸組要素： ")
                Else
                    ListBox7.Items.Add("軸組要素： " & KabeYoso(caseno - 8, 1))
                End If
                If KabeYoso(caseno - 8, 2) = "" Then
                    ListBox7.Items.Add("内壁要素： ")
                Else
                    ListBox7.Items.Add("内壁要素： " & KabeYoso(caseno - 8, 2))
                End If

            ElseIf caseno >= 38 And caseno <= 47 Then

                ' WorkStyle 38 to 47 maps to rows 10 to 19, e.g. 38 - 28 = 10, so these rows
                ' follow directly after the first range's rows 0 to 9.
                L_str1 = KabeYoso(caseno - 28, 6)
                If L_str1 = "" Then
                    L_str2 = "基準耐力： "
                Else
                    L_str2 = "基準耐力： " & Format(Val(L_str1), "0.00")
                    If TaiShindan = 2 Then L_str2 = L_str2 & "　　基準剛性： " & Val(KabeYoso(caseno - 28, 11))
                    If KanaKeisanCHK = 1 Then L_str2 = L_str2 & "　　壁倍率： " & Format(Val(KabeYoso(caseno - 28, 16)), "0.00")
                End If
                ListBox7.Items.Add(L_str2)

                If KabeYoso(caseno - 28, 0) = "" Then
                    ListBox7.Items.Add("外壁要素： ")
                Else
                    ListBox7.Items.Add("外壁要素： " & KabeYoso(caseno - 28, 0))
                End If

                If KabeYoso(caseno - 28, 1) = "" Then
                    ListBox7.Items.Add("軸組要素： ")
                Else
                    ListBox7.Items.Add("軸組要素： " & KabeYoso(caseno - 28, 1))
                End If
                If KabeYoso(caseno - 28, 2) = "" Then
                    ListBox7.Items.Add("内壁要素： ")
                Else
                    ListBox7.Items.Add("内壁要素： " & KabeYoso(caseno - 28, 2))
                End If

            ElseIf caseno >= 49 And caseno <= 68 Then

                ' WorkStyle 49 to 68 maps to rows 20 to 39, e.g. 49 - 29 = 20, continuing the
                ' table. WorkStyle 48 sits between the ranges and is handled separately.
                L_str1 = KabeYoso(caseno - 29, 6)
                If L_str1 = "" Then
                    L_str2 = "基準耐力： "
                Else
                    L_str2 = "基準耐力： " & Format(Val(L_str1), "0.00")
                    If TaiShindan = 2 Then L_str2 = L_str2 & "　　基準剛性： " & Val(KabeYoso(caseno - 29, 11))
                    If KanaKeisanCHK = 1 Then L_str2 = L_str2 & "　　壁倍率： " & Format(Val(KabeYoso(caseno - 29, 16)), "0.00")
                End If
                ListBox7.Items.Add(L_str2)

                If KabeYoso(caseno - 29, 0) = "" Then
                    ListBox7.Items.Add("外壁要素： ")
                Else
                    ListBox7.Items.Add("外壁要素： " & KabeYoso(caseno - 29, 0))
                End If

                If KabeYoso(caseno - 29, 1) = "" Then
                    ListBox7.Items.Add("軸組要素： ")
                Else
                    ListBox7.Items.Add("軸組要素： " & KabeYoso(caseno - 29, 1))
                End If
                If KabeYoso(caseno - 29, 2) = "" Then
                    ListBox7.Items.Add("内壁要素： ")
                Else
                    ListBox7.Items.Add("内壁要素： " & KabeYoso(caseno - 29, 2))
                End If

            ElseIf caseno = 48 Then
                ' Case 48 reads the three Text制震壁付 boxes instead of KabeYoso. An empty strength
                ' box shows as 0.00 because Val gives 0.
                ListBox7.Items.Add("製品名　： " & _
                Text制震壁付.Text)
                ListBox7.Items.Add("基準耐力： " & Format(Val(Text制震壁付耐力.Text), "0.00"))
                If TaiShindan = 2 Then ListBox7.Items.Add("基準剛性： " & Val(Text制震壁付剛性.Text))

            End If

        ElseIf (TaiShindan = 1 And Radio精密開口有.Checked = True) Then

            ' With openings on, the strength is a fixed 0.60 when Radio精密開口窓 is checked and 0.30
            ' otherwise, and no element lines are added.
            If Radio精密開口窓.Checked = True Then
                ListBox7.Items.Add("基準耐力： 0.60")
            Else
                ListBox7.Items.Add("基準耐力： 0.30")
            End If

        End If


    End Sub

    ''' <summary>
    ''' Handles the snap-mode group and sets PointStyle to 3 for grid, 0 free, 1 端点, 2 交点, 5 線上点, 6
    ''' 直角点 and 4 中点. The grid division panel is hidden first and shown again only when grid mode is
    ''' the checked button.
    ''' </summary>
    Private Sub RadioButtonグループ３_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonグリッド.CheckedChanged, RadioButtonフリー.CheckedChanged, RadioButton交点.CheckedChanged, RadioButton端点.CheckedChanged, RadioButton中点.CheckedChanged, RadioButton直角点.CheckedChanged, RadioButton線上点.CheckedChanged
 
        Me.RadioButtonグリッド.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.RadioButtonフリー.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.RadioButton端点.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.RadioButton交点.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.RadioButton線上点.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.RadioButton直角点.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.RadioButton中点.FlatStyle = Windows.Forms.FlatStyle.Standard
        ' DoEvents lets pending window messages, such as the repaint of the reset styles, be
        ' processed before the panel is hidden.
        System.Windows.Forms.Application.DoEvents()
        Me.Panelグリッド分割.Visible = False

        ' sender.Tag is read late-bound and compared to 80 to 86. Any other tag matches no case,
        ' but the redraw below still runs.
        Select Case sender.tag
            Case 80
                ' CheckedChanged is also raised for the button being unchecked. The Exit Sub
                ' leaves the whole handler, so PointStyle, the status label, the redraw and the
                ' focus change happen only for the newly checked button.
                If Me.RadioButtonグリッド.Checked = False Then Exit Sub
                Me.RadioButtonグリッド.FlatStyle = Windows.Forms.FlatStyle.Popup
                System.Windows.Forms.Application.DoEvents()
                Me.Panelグリッド分割.Visible = True
                ' Only the status label follows the current division radio. GridBunkatu is not set
                ' here and keeps whatever the division handler last stored.
                If Me.RadioButton２分割.Checked = True Then
                    Me.ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
                ElseIf Me.RadioButton３分割.Checked = True Then
                    Me.ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
                ElseIf Me.RadioButton４分割.Checked = True Then
                    Me.ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
                ElseIf Me.RadioButton６分割.Checked = True Then
                    Me.ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
                End If
                PointStyle = 3

            Case 81
                If Me.RadioButtonフリー.Checked = False Then Exit Sub
                Me.RadioButtonフリー.FlatStyle = Windows.Forms.FlatStyle.Popup
                Me.ToolStripStatusLabel4.Text = "フリー"
                PointStyle = 0

            Case 82
                If Me.RadioButton端点.Checked = False Then Exit Sub
                Me.RadioButton端点.FlatStyle = Windows.Forms.FlatStyle.Popup
                Me.ToolStripStatusLabel4.Text = "端点"
                PointStyle = 1

            Case 83
                If Me.RadioButton交点.Checked = False Then Exit Sub
                Me.RadioButton交点.FlatStyle = Windows.Forms.FlatStyle.Popup
                Me.ToolStripStatusLabel4.Text = "交点"
                PointStyle = 2
                ' KohTenSerch runs after PointStyle has already been set to 2.
                Call KohTenSerch()

            Case 84
                If Me.RadioButton線上点.Checked = False Then Exit Sub
                Me.RadioButton線上点.FlatStyle = Windows.Forms.FlatStyle.Popup
                Me.ToolStripStatusLabel4.Text = "線上点"
                PointStyle = 5

            Case 85
                If Me.RadioButton直角点.Checked = False Then Exit Sub
                Me.RadioButton直角点.FlatStyle = Windows.Forms.FlatStyle.Popup
                Me.ToolStripStatusLabel4.Text = "直角点"
                PointStyle = 6

            Case 86
                If Me.RadioButton中点.Checked = False Then Exit Sub
                Me.RadioButton中点.FlatStyle = Windows.Forms.FlatStyle.Popup
                Me.ToolStripStatusLabel4.Text = "中点"
                PointStyle = 4

        End Select

        ' When GRIDONCHK is True nothing is redrawn. Otherwise the DXF view uses GamenSaiHyoji2,
        ' and the main view is redrawn only when HojoHensyu is 0.
        If GRIDONCHK = True Then
        ElseIf DXF_HyojiChk = True Then
            Call GamenSaiHyoji2()
        ElseIf HojoHensyu = 0 Then
            Call GamenSaihyoji()
        End If

        ' Focus goes to sub_bord whenever the DXF view is on, and to main_bord only when FocusCHK
        ' is set.
        If DXF_HyojiChk = True Then
            Me.sub_bord.Focus()
        ElseIf FocusCHK = True Then
            Me.main_bord.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Handles the division group with the same reset-then-mark pattern, mapping Tag 90 to 93 to
    ''' GridBunkatu 2, 3, 4 and 6. For the newly checked button it always redraws through
    ''' GamenSaihyoji, with none of the GRIDONCHK or DXF checks used by the snap handler.
    ''' </summary>
    Private Sub RadioButtonグループ４_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton４分割.CheckedChanged, RadioButton３分割.CheckedChanged, RadioButton２分割.CheckedChanged, RadioButton６分割.CheckedChanged
        Me.RadioButton２分割.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.RadioButton３分割.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.RadioButton４分割.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.RadioButton６分割.FlatStyle = Windows.Forms.FlatStyle.Standard
        Select Case sender.tag
            Case 90
                If Me.RadioButton２分割.Checked = False Then Exit Sub
                Me.RadioButton２分割.FlatStyle = Windows.Forms.FlatStyle.Popup
                Me.ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ2分割"
                GridBunkatu = 2
            Case 91
                If Me.RadioButton３分割.Checked = False Then Exit Sub
                Me.RadioButton３分割.FlatStyle = Windows.Forms.FlatStyle.Popup
                Me.ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ3分割"
                GridBunkatu = 3
            Case 92
                If Me.RadioButton４分割.Checked = False Then Exit Sub
                Me.RadioButton４分割.FlatStyle = Windows.Forms.FlatStyle.Popup
                Me.ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ4分割"
                GridBunkatu = 4
            Case 93
                If Me.RadioButton６分割.Checked = False Then Exit Sub
                Me.RadioButton６分割.FlatStyle = Windows.Forms.FlatStyle.Popup
                Me.ToolStripStatusLabel4.Text = "ｸﾞﾘｯﾄﾞ6分割"
                GridBunkatu = 6
        End Select
        Call GamenSaihyoji()
        Me.main_bord.Focus()

    End Sub


    ''' <summary>
    ''' Handles the 下階, 当階 and 上階 group (Tag 95 to 97). Any newly checked floor resets the display
    ''' state to GenHasiraKabeHyoji True and GenHasiraKabeNo 1, and redraws unless HyojiNasiChk is
    ''' set.
    ''' </summary>
    Private Sub RadioButtonグループ５_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton上階.CheckedChanged, RadioButton当階.CheckedChanged, RadioButton下階.CheckedChanged

        Me.RadioButton下階.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.RadioButton当階.FlatStyle = Windows.Forms.FlatStyle.Standard
        Me.RadioButton上階.FlatStyle = Windows.Forms.FlatStyle.Standard
        Select Case sender.tag
            Case 95
                If Me.RadioButton下階.Checked = False Then Exit Sub
                Me.RadioButton下階.FlatStyle = Windows.Forms.FlatStyle.Popup
            Case 96
                If Me.RadioButton当階.Checked = False Then Exit Sub
                Me.RadioButton当階.FlatStyle = Windows.Forms.FlatStyle.Popup
            Case 97
                If Me.RadioButton上階.Checked = False Then Exit Sub
                Me.RadioButton上階.FlatStyle = Windows.Forms.FlatStyle.Popup
        End Select
        Me.main_bord.Focus()

        ' These two values are the starting point that RadioButton上下階_Click counts from.
        GenHasiraKabeHyoji = True
        GenHasiraKabeNo = 1
        If HyojiNasiChk = False Then Call GamenSaihyoji()

    End Sub
    ''' <summary>
    ''' Only 上階 and 下階 are wired here, so clicking 当階 never toggles. A click that selects one of
    ''' these buttons raises CheckedChanged first, which sets GenHasiraKabeNo to 1, so that click
    ''' only moves it to 2. Each later click on the already selected button flips GenHasiraKabeHyoji
    ''' and redraws, without checking HyojiNasiChk.
    ''' </summary>
    Private Sub RadioButton上下階_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton上階.Click, RadioButton下階.Click

        If GenHasiraKabeNo = 1 Then
            GenHasiraKabeNo = 2
        Else
            If GenHasiraKabeHyoji = True Then
                GenHasiraKabeHyoji = False
            Else
                GenHasiraKabeHyoji = True
            End If
            Call GamenSaihyoji()
        End If

    End Sub

End Class
