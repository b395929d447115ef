' Switches the form between three required-strength methods chosen by Radio必耐基準施行, Radio必耐略算偏心 and
' Radio必耐略算充足, and between two sub-options of the third chosen by Radio略算必耐１ and Radio略算必耐２. Each
' handler first sets Module1.HozonCHK, then writes the choice into shared state (TairyokuKeisan,
' RyakuHituyoTairyoku, C0sendanryoku, parts of Sekoreikaju) and reshapes which inputs, labels and
' menu items are enabled or visible. Kaidate decides how many floors' inputs and result labels are
' exposed. HanteiSaikeisan runs only after that state is set, so results are recomputed from the
' new choice.
Option Strict Off
Option Explicit On


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button whose highlight colour shows whether Label建物荷重 already holds text; it is enabled only
    ''' while TairyokuKeisan is 1.
    ''' </summary>
    Friend WithEvents Button基準施行床荷重 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Sub-option buttons inside Panel1; the method handler unchecks both of them in the first two
    ''' branches and checks the first in the third.
    ''' </summary>
    Friend WithEvents Radio略算必耐２ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio略算必耐１ As System.Windows.Forms.RadioButton
    Friend WithEvents Radio必耐略算充足 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio必耐略算偏心 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio必耐基準施行 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Caption labels for the result values below; every handler here shows or hides each caption
    ''' together with its matching 数値 label.
    ''' </summary>
    Friend WithEvents Label必K6 As System.Windows.Forms.Label
    Friend WithEvents Label必K4 As System.Windows.Forms.Label
    Friend WithEvents Label必K2 As System.Windows.Forms.Label
    Friend WithEvents Label必Rf2 As System.Windows.Forms.Label
    Friend WithEvents Label必K5 As System.Windows.Forms.Label
    Friend WithEvents Label必K3 As System.Windows.Forms.Label
    Friend WithEvents Label必K1 As System.Windows.Forms.Label
    Friend WithEvents Label必Rf1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value labels that pair one to one with the Label必Rf and Label必K captions above.
    ''' </summary>
    Friend WithEvents Label必K6数値 As System.Windows.Forms.Label
    Friend WithEvents Label必K5数値 As System.Windows.Forms.Label
    Friend WithEvents Label必K4数値 As System.Windows.Forms.Label
    Friend WithEvents Label必K3数値 As System.Windows.Forms.Label
    Friend WithEvents Label必K2数値 As System.Windows.Forms.Label
    Friend WithEvents Label必K1数値 As System.Windows.Forms.Label
    Friend WithEvents Label必Rf2数値 As System.Windows.Forms.Label
    Friend WithEvents Label必Rf1数値 As System.Windows.Forms.Label

    ''' <summary>
    ''' Handles a change of method. The branch is picked from which of the three buttons is checked
    ''' now, not from eventSender, so a call raised by the button losing its check runs the same
    ''' branch as the call from the button gaining it.
    ''' </summary>
    Private Sub Radio必耐算定方法_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Dim i As Integer
        ' Set before any branch, so it is also set by a call in which no button is checked.
        Module1.HozonCHK = True

        If Radio必耐基準施行.Checked = True Then  '診断法基準

            Radio必耐基準施行.BackColor = Color.FromArgb(192, 255, 255)
            Radio必耐略算偏心.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio必耐略算充足.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' TairyokuKeisan holds the method as 1, 2 or 3, one value per branch of this If chain.
            TairyokuKeisan = 1
            Button基準施行床荷重.Enabled = True
            Group必要耐力一般.Visible = False
            Group必要耐力精密.Visible = True


            重心剛心の基点距離ToolStripMenuItem.Visible = True
            許容偏心距離表示ToolStripMenuItem.Visible = True
            ToolStripSeparator34.Visible = True


            ' Kaidate 0, 1 and 2 expose the height and load inputs for one, two and three floors;
            ' any other value leaves them unchanged.
            Select Case Kaidate

                ' The Text boxes for unused floors are disabled, but the Label精荷設 captions are
                ' only ever set visible in this method, never hidden.
                Case 0
                    Text精密１階高.Enabled = True
                    Text精荷設１階１.Enabled = True
                    Text精荷設１階２.Enabled = True
                    Text精荷設１階３.Enabled = True
                    Text精荷設１階４.Enabled = True
                    Text精荷設１階５.Enabled = True
                    Text精荷設１階６.Enabled = True
                    Text精荷設１階７.Enabled = True

                    Text精密２階高.Enabled = False
                    Text精密３階高.Enabled = False
                    Text精荷設２階１.Enabled = False
                    Text精荷設２階２.Enabled = False
                    Text精荷設２階３.Enabled = False
                    Text精荷設２階４.Enabled = False
                    Text精荷設２階５.Enabled = False
                    Text精荷設２階６.Enabled = False
                    Text精荷設２階７.Enabled = False

                    Text精荷設３階１.Enabled = False
                    Text精荷設３階２.Enabled = False
                    Text精荷設３階３.Enabled = False
                    Text精荷設３階４.Enabled = False
                    Text精荷設３階５.Enabled = False
                    Text精荷設３階６.Enabled = False
                    Text精荷設３階７.Enabled = False

                    Label精荷設１階１.Visible = True
                    Label精荷設１階２.Visible = True
                    Label精荷設１階３.Visible = True
                    Label精荷設１階４.Visible = True
                    Label精荷設１階５.Visible = True


                Case 1
                    Text精密１階高.Enabled = True
                    Text精密２階高.Enabled = True
                    Text精密３階高.Enabled = False

                    Text精荷設１階１.Enabled = True
                    Text精荷設１階２.Enabled = True
                    Text精荷設１階３.Enabled = True
                    Text精荷設１階４.Enabled = True
                    Text精荷設１階５.Enabled = True
                    Text精荷設１階６.Enabled = True
                    Text精荷設１階７.Enabled = True

                    Text精荷設２階１.Enabled = True
                    Text精荷設２階２.Enabled = True
                    Text精荷設２階３.Enabled = True
                    Text精荷設２階４.Enabled = True
                    Text精荷設２階５.Enabled = True
                    Text精荷設２階６.Enabled = True
                    Text精荷設２階７.Enabled = True

                    Text精荷設３階１.Enabled = False
                    Text精荷設３階２.Enabled = False
                    Text精荷設３階３.Enabled = False
                    Text精荷設３階４.Enabled = False
                    Text精荷設３階５.Enabled = False
                    Text精荷設３階６.Enabled = False
                    Text精荷設３階７.Enabled = False

                    Label精荷設１階１.Visible = True
                    Label精荷設１階２.Visible = True
                    Label精荷設１階３.Visible = True
                    Label精荷設１階４.Visible = True
                    Label精荷設１階５.Visible = True

                    Label精荷設２階１.Visible = True
                    Label精荷設２階２.Visible = True
                    Label精荷設２階３.Visible = True
                    Label精荷設２階４.Visible = True
                    Label精荷設２階５.Visible = True
                Case 2
                    Text精密１階高.Enabled = True
                    Text精密２階高.Enabled = True
                    Text精密３階高.Enabled = True

                    Text精荷設１階１.Enabled = True
                    Text精荷設１階２.Enabled = True
                    Text精荷設１階３.Enabled = True
                    Text精荷設１階４.Enabled = True
                    Text精荷設１階５.Enabled = True
                    Text精荷設１階６.Enabled = True
                    Text精荷設１階７.Enabled = True

                    Text精荷設２階１.Enabled = True
                    Text精荷設２階２.Enabled = True
                    Text精荷設２階３.Enabled = True
                    Text精荷設２階４.Enabled = True
                    Text精荷設２階５.Enabled = True
                    Text精荷設２階６.Enabled = True
                    Text精荷設２階７.Enabled = True

                    Text精荷設３階１.Enabled = True
                    Text精荷設３階２.Enabled = True
                    Text精荷設３階３.Enabled = True
                    Text精荷設３階４.Enabled = True
                    Text精荷設３階５.Enabled = True
                    Text精荷設３階６.Enabled = True
                    Text精荷設３階７.Enabled = True

                    Label精荷設１階１.Visible = True
                    Label精荷設１階２.Visible = True
                    Label精荷設１階３.Visible = True
                    Label精荷設１階４.Visible = True
                    Label精荷設１階５.Visible = True

                    Label精荷設２階１.Visible = True
                    Label精荷設２階２.Visible = True
                    Label精荷設２階３.Visible = True
                    Label精荷設２階４.Visible = True
                    Label精荷設２階５.Visible = True

                    Label精荷設３階１.Visible = True
                    Label精荷設３階２.Visible = True
                    Label精荷設３階３.Visible = True
                    Label精荷設３階４.Visible = True
                    Label精荷設３階５.Visible = True

            End Select
            ' Val returns 0 for an empty string, for text with no leading number and for "0"
            ' itself, so each of these is replaced with "0.20" and C0sendanryoku becomes 0.2;
            ' "0.3" is kept and gives 0.3.
            If Val(Sekoreikaju(21)) = 0 Then Sekoreikaju(21) = "0.20"
            C0sendanryoku = Val(Sekoreikaju(21))

            ' Unchecked before disabling, so a value set under another method cannot carry into
            ' this one.
            Check形状割増.Checked = False
            Check形状割増.Enabled = False
            ToolStripSeparator39.Visible = False
            分割ライン表示ToolStripMenuItem.Visible = False
            分割ライン表示ToolStripMenuItem.Checked = False
            ToolStripSeparator42.Visible = False

            ' Both sub-option buttons are cleared so neither is left checked while Panel1 is
            ' disabled.
            Radio略算必耐１.Checked = False
            Radio略算必耐２.Checked = False
            Radio略算必耐１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio略算必耐２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Panel1.Enabled = False

            ' The floor-load button is highlighted only when Label建物荷重 already holds text.
            If Label建物荷重.Text <> "" Then
                Button基準施行床荷重.BackColor = Color.FromArgb(192, 255, 255)
            Else
                Button基準施行床荷重.BackColor = Color.FromKnownColor(KnownColor.Control)
            End If
            ' Called last so the recomputation sees TairyokuKeisan and C0sendanryoku as set above.
            HanteiSaikeisan()

        ElseIf Radio必耐略算偏心.Checked = True Then  '略算偏心率

            Radio必耐基準施行.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio必耐略算偏心.BackColor = Color.FromArgb(192, 255, 255)
            Radio必耐略算充足.BackColor = Color.FromKnownColor(KnownColor.Control)

            ' Both approximate branches drop the per-floor area mode and unticking Check精層面直入
            ' keeps that box consistent with it.
            KakuMensekiKeisan = False
            Check精層面直入.Checked = False

            ' Clears the sixteen Sekoreikaju entries 28 through 43; entry 21, used for
            ' C0sendanryoku in the first branch, is not touched.
            For i = 28 To 43 Step 1
                Sekoreikaju(i) = 0
            Next
            TairyokuKeisan = 2
            ' The floor-load button is disabled and given the plain colour, so its highlight
            ' cannot remain from the first branch.
            Button基準施行床荷重.Enabled = False
            Button基準施行床荷重.BackColor = Color.FromKnownColor(KnownColor.Control)
            Group必要耐力一般.Visible = True
            Group必要耐力精密.Visible = False

            Check非木造割増.Enabled = True
            重心剛心の基点距離ToolStripMenuItem.Visible = True
            許容偏心距離表示ToolStripMenuItem.Visible = True
            ToolStripSeparator34.Visible = True

            ' Kaidate 1 shows Rf1, K1 and K2 with their values; 2 shows all eight pairs; any other
            ' value, including 0, leaves the labels as they were.
            Select Case Kaidate

                Case 1
                    Label必Rf1数値.Visible = True
                    Label必Rf2数値.Visible = False
                    Label必K1数値.Visible = True
                    Label必K2数値.Visible = True
                    Label必K3数値.Visible = False
                    Label必K4数値.Visible = False
                    Label必K5数値.Visible = False
                    Label必K6数値.Visible = False


                    Label必Rf1.Visible = True
                    Label必Rf2.Visible = False
                    Label必K1.Visible = True
                    Label必K2.Visible = True
                    Label必K3.Visible = False
                    Label必K4.Visible = False
                    Label必K5.Visible = False
                    Label必K6.Visible = False

                Case 2
                    Label必Rf1数値.Visible = True
                    Label必Rf2数値.Visible = True
                    Label必K1数値.Visible = True
                    Label必K2数値.Visible = True
                    Label必K3数値.Visible = True
                    Label必K4数値.Visible = True
                    Label必K5数値.Visible = True
                    Label必K6数値.Visible = True
                    Label必Rf1.Visible = True
                    Label必Rf2.Visible = True
                    Label必K1.Visible = True
                    Label必K2.Visible = True
                    Label必K3.Visible = True
                    Label必K4.Visible = True
                    Label必K5.Visible = True
                    Label必K6.Visible = True
            End Select
            ' Check形状割増 is enabled here but, unlike the first branch, its checked state is kept.
            Check形状割増.Enabled = True
            ToolStripSeparator39.Visible = False
            分割ライン表示ToolStripMenuItem.Visible = False
            分割ライン表示ToolStripMenuItem.Checked = False
            ToolStripSeparator42.Visible = False
            Radio略算必耐１.Checked = False
            Radio略算必耐２.Checked = False
            Radio略算必耐１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio略算必耐２.BackColor = Color.FromKnownColor(KnownColor.Control)
            Panel1.Enabled = False
            ' Recomputes after TairyokuKeisan is 2 and the sub-options are cleared.
            HanteiSaikeisan()
        ElseIf Radio必耐略算充足.Checked = True Then

            Radio必耐基準施行.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio必耐略算偏心.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio必耐略算充足.BackColor = Color.FromArgb(192, 255, 255)

            KakuMensekiKeisan = False
            Check精層面直入.Checked = False

            ' Same reset of Sekoreikaju entries 28 through 43 as in the previous branch.
            For i = 28 To 43 Step 1
                Sekoreikaju(i) = 0
            Next
            ' This branch makes no HanteiSaikeisan call of its own.
            TairyokuKeisan = 3
            Button基準施行床荷重.Enabled = False
            Button基準施行床荷重.BackColor = Color.FromKnownColor(KnownColor.Control)
            Group必要耐力一般.Visible = True
            Group必要耐力精密.Visible = False

            Check非木造割増.Enabled = True
            Check形状割増.Enabled = True
            ' Only this method shows the split-line menu item and its two separators; the other
            ' branches also uncheck that item.
            ToolStripSeparator39.Visible = True
            分割ライン表示ToolStripMenuItem.Visible = True
            ToolStripSeparator42.Visible = True
            ' Checking the first sub-option raises its CheckedChanged event whenever it was
            ' unchecked before, which the other two branches ensure, so recomputation and label
            ' hiding come from that handler if it is wired to this button.
            Radio略算必耐１.Checked = True

            Radio略算必耐１.BackColor = Color.FromArgb(192, 255, 255)
            Panel1.Enabled = True
            重心剛心の基点距離ToolStripMenuItem.Visible = False
            許容偏心距離表示ToolStripMenuItem.Visible = False
            ToolStripSeparator34.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Selects the first sub-option: sets RyakuHituyoTairyoku to True, recomputes, and hides every
    ''' Rf and K caption and value label. When the button is merely unchecked, only HozonCHK
    ''' changes.
    ''' </summary>
    Private Sub Radio略算充足必耐算定1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Module1.HozonCHK = True

        If Radio略算必耐１.Checked = True Then

            Radio略算必耐１.BackColor = Color.FromArgb(192, 255, 255)
            Radio略算必耐２.BackColor = Color.FromKnownColor(KnownColor.Control)

            RyakuHituyoTairyoku = True
            ' Recomputes before the labels are hidden, so the values held in the hidden labels
            ' still match the new setting.
            HanteiSaikeisan()
            Label必Rf1数値.Visible = False
            Label必Rf2数値.Visible = False
            Label必K1数値.Visible = False
            Label必K2数値.Visible = False
            Label必K3数値.Visible = False
            Label必K4数値.Visible = False
            Label必K5数値.Visible = False
            Label必K6数値.Visible = False
            Label必Rf1.Visible = False
            Label必Rf2.Visible = False
            Label必K1.Visible = False
            Label必K2.Visible = False
            Label必K3.Visible = False
            Label必K4.Visible = False
            Label必K5.Visible = False
            Label必K6.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Selects the second sub-option: sets RyakuHituyoTairyoku to False, recomputes, shows the Rf
    ''' and K labels for Kaidate, then warns the user. Unchecking does nothing beyond HozonCHK.
    ''' </summary>
    Private Sub Radio略算充足必耐算定2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Module1.HozonCHK = True
        If Radio略算必耐２.Checked = True Then
            Radio略算必耐１.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio略算必耐２.BackColor = Color.FromArgb(192, 255, 255)

            RyakuHituyoTairyoku = False
            HanteiSaikeisan()
            ' Same floor-based label layout as the approximate-eccentricity branch above; Kaidate
            ' values other than 1 and 2 change no label.
            Select Case Kaidate

                Case 1
                    Label必Rf1数値.Visible = True
                    Label必Rf2数値.Visible = False
                    Label必K1数値.Visible = True
                    Label必K2数値.Visible = True
                    Label必K3数値.Visible = False
                    Label必K4数値.Visible = False
                    Label必K5数値.Visible = False
                    Label必K6数値.Visible = False


                    Label必Rf1.Visible = True
                    Label必Rf2.Visible = False
                    Label必K1.Visible = True
                    Label必K2.Visible = True
                    Label必K3.Visible = False
                    Label必K4.Visible = False
                    Label必K5.Visible = False
                    Label必K6.Visible = False

                Case 2
                    Label必Rf1数値.Visible = True
                    Label必Rf2数値.Visible = True
                    Label必K1数値.Visible = True
                    Label必K2数値.Visible = True
                    Label必K3数値.Visible = True
                    Label必K4数値.Visible = True
                    Label必K5数値.Visible = True
                    Label必K6数値.Visible = True
                    Label必Rf1.Visible = True
                    Label必Rf2.Visible = True
                    Label必K1.Visible = True
                    Label必K2.Visible = True
                    Label必K3.Visible = True
                    Label必K4.Visible = True
                    Label必K5.Visible = True
                    Label必K6.Visible = True
            End Select


            ' The warning is modal and appears on every selection of this sub-option, after the
            ' recomputation and label update have already been done; dismissing it does not undo
            ' the choice.
            MessageBox.Show("この診断法は、原則として認められていませんが、" & vbCr _
            & vbCr & "質問・回答集（平成24年12月25）Ｑ3.89で、用いても良い" & vbCr & "旨が示されました。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End If

    End Sub


End Class
