' Resets, then refills, a panel of twelve spin boxes and twelve labels, four directions for each
' of up to three floors, from area figures held in form-level arrays. Every control first goes
' back to a neutral state: grey, range 0 to 1000, value 0 and empty text, with the three floor
' groups disabled. Only when TaiShindan is 1, TairyokuKeisan is not 2 and some direction of
' MaxTakakuMenseki on floor 1 is positive does it go on. It then sums a per-floor, per-direction
' area into takamen2, enables the floors Kaidate allows, and gives each spin box a window of that
' sum plus or minus 0.1. TyokuKaberituMensekiChk chooses whether the box shows the stored
' MaxKaberituMenseki, clamped into the window, or the sum itself, and the result is written back
' to MaxKaberituMenseki. KaberituSiyoChk is set True on entry and cleared only inside the
' TaiShindan = 1 branch.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Printing
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes no arguments and returns nothing. All input comes from form-level arrays and flags,
    ''' and its only outputs are control states and the floor rows 1 to Kaidate + 1 of
    ''' MaxKaberituMenseki.
    ''' </summary>
    Private Sub TyokuNyuryokuKaberituMenseki()
        ' takamen2 is indexed (floor, direction) with both bounds 0 to 3. Row 0 is never used,
        ' floors are 1 to 3 and directions 0 to 3, so Kaidate + 1 must not exceed 3 for the
        ' summing loop below to stay inside the array.
        Dim kaidai, mati As Integer
        Dim takamen2(,) As Single
        ReDim takamen2(3, 3)

        ' Set True before any control is touched and kept True through the whole reset and fill.
        ' It is cleared only at the three exits inside the TaiShindan = 1 branch, so the early
        ' return on zero floor area, and any TaiShindan other than 1, leave it True.
        KaberituSiyoChk = True
        ' The reset disables the three floor groups but leaves the outer Group壁率比面積 as it is; only
        ' the fill path below sets that one, and only to enabled.
        Group壁率比面積１階.Enabled = False
        Group壁率比面積２階.Enabled = False
        Group壁率比面積３階.Enabled = False
        ' Every spin box and label goes back to the system Control colour, so white, yellow-tinted
        ' or cyan highlights from an earlier run do not linger on floors that are not filled this
        ' time.
        Numeric１階壁率面積上.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Numeric１階壁率面積下.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Numeric１階壁率面積左.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Numeric１階壁率面積右.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Numeric２階壁率面積上.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Numeric２階壁率面積下.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Numeric２階壁率面積左.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Numeric２階壁率面積右.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Numeric３階壁率面積上.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Numeric３階壁率面積下.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Numeric３階壁率面積左.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Numeric３階壁率面積右.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label１階壁率面積上.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label１階壁率面積下.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label１階壁率面積左.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label１階壁率面積右.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label２階壁率面積上.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label２階壁率面積下.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label２階壁率面積左.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label２階壁率面積右.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label３階壁率面積上.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label３階壁率面積下.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label３階壁率面積左.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Label３階壁率面積右.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)

        ' Minimum and Maximum are widened to 0 and 1000 before Value is set to 0. An earlier run
        ' may have left a narrow window such as 12.24 to 12.44, and NumericUpDown rejects a Value
        ' assigned outside the current range.
        Numeric１階壁率面積上.Minimum = 0
        Numeric１階壁率面積下.Minimum = 0
        Numeric１階壁率面積左.Minimum = 0
        Numeric１階壁率面積右.Minimum = 0

        Numeric２階壁率面積上.Minimum = 0
        Numeric２階壁率面積下.Minimum = 0
        Numeric２階壁率面積左.Minimum = 0
        Numeric２階壁率面積右.Minimum = 0

        Numeric３階壁率面積上.Minimum = 0
        Numeric３階壁率面積下.Minimum = 0
        Numeric３階壁率面積左.Minimum = 0
        Numeric３階壁率面積右.Minimum = 0

        Numeric１階壁率面積上.Maximum = 1000
        Numeric１階壁率面積下.Maximum = 1000
        Numeric１階壁率面積左.Maximum = 1000
        Numeric１階壁率面積右.Maximum = 1000

        Numeric２階壁率面積上.Maximum = 1000
        Numeric２階壁率面積下.Maximum = 1000
        Numeric２階壁率面積左.Maximum = 1000
        Numeric２階壁率面積右.Maximum = 1000

        Numeric３階壁率面積上.Maximum = 1000
        Numeric３階壁率面積下.Maximum = 1000
        Numeric３階壁率面積左.Maximum = 1000
        Numeric３階壁率面積右.Maximum = 1000

        Numeric１階壁率面積上.Value = 0
        Numeric１階壁率面積下.Value = 0
        Numeric１階壁率面積左.Value = 0
        Numeric１階壁率面積右.Value = 0

        Numeric２階壁率面積上.Value = 0
        Numeric２階壁率面積下.Value = 0
        Numeric２階壁率面積左.Value = 0
        Numeric２階壁率面積右.Value = 0

        Numeric３階壁率面積上.Value = 0
        Numeric３階壁率面積下.Value = 0
        Numeric３階壁率面積左.Value = 0
        Numeric３階壁率面積右.Value = 0

        ' Labels are emptied so that a floor which is not filled shows no stale computed figure.
        Label１階壁率面積上.Text = ""
        Label１階壁率面積下.Text = ""
        Label１階壁率面積左.Text = ""
        Label１階壁率面積右.Text = ""

        Label２階壁率面積上.Text = ""
        Label２階壁率面積下.Text = ""
        Label２階壁率面積左.Text = ""
        Label２階壁率面積右.Text = ""

        Label３階壁率面積上.Text = ""
        Label３階壁率面積下.Text = ""
        Label３階壁率面積左.Text = ""
        Label３階壁率面積右.Text = ""

        ' With no floor area on any of the three floors, the panel stays in its reset, disabled
        ' state.
        If SumYukaMenseki(1) = 0 And SumYukaMenseki(2) = 0 And SumYukaMenseki(3) = 0 Then Exit Sub
        ' Only TaiShindan = 1 fills the panel; any other value leaves every control reset and
        ' falls through to End Sub.
        If TaiShindan = 1 Then
            ' TairyokuKeisan = 2 leaves the panel reset and disabled, clearing the flag before
            ' returning.
            If TairyokuKeisan = 2 Then
                KaberituSiyoChk = False
                Exit Sub
            End If

            ' Looks for any direction 0 to 3 of MaxTakakuMenseki on floor 1 whose Val is positive.
            ' An Exit For leaves mati at 0 to 3; if the loop runs out, mati ends at 4, one past
            ' its limit, which is what the test below detects.
            For mati = 0 To 3
                If Val(MaxTakakuMenseki(1, mati)) > 0 Then Exit For
            Next
            If mati = 4 Then
                KaberituSiyoChk = False
                Exit Sub
            End If
            ' The checkbox mirrors TyokuKaberituMensekiChk, the same flag that decides below
            ' whether stored values or computed sums go into the spin boxes.
            If TyokuKaberituMensekiChk = True Then
                CheckＤＦ壁率比面積.Checked = True
            Else
                CheckＤＦ壁率比面積.Checked = False
            End If

            ' Floor 1 is always enabled on this path, while floors 2 and 3 follow only when
            ' Kaidate allows. Enabled floors get white spin boxes and yellow-tinted labels.
            Group壁率比面積.Enabled = True
            Group壁率比面積１階.Enabled = True
            Numeric１階壁率面積上.BackColor = System.Drawing.Color.White
            Numeric１階壁率面積下.BackColor = System.Drawing.Color.White
            Numeric１階壁率面積左.BackColor = System.Drawing.Color.White
            Numeric１階壁率面積右.BackColor = System.Drawing.Color.White
            Label１階壁率面積上.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
            Label１階壁率面積下.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
            Label１階壁率面積左.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
            Label１階壁率面積右.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)

            ' Kaidate = 0 means one floor and 1 means two; each GoTo skips enabling the floors
            ' above. Any other value enables all three.
            If Kaidate = 0 Then GoTo KaidaiSeigen
            Group壁率比面積２階.Enabled = True
            Numeric２階壁率面積上.BackColor = System.Drawing.Color.White
            Numeric２階壁率面積下.BackColor = System.Drawing.Color.White
            Numeric２階壁率面積左.BackColor = System.Drawing.Color.White
            Numeric２階壁率面積右.BackColor = System.Drawing.Color.White
            Label２階壁率面積上.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
            Label２階壁率面積下.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
            Label２階壁率面積左.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
            Label２階壁率面積右.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)

            If Kaidate = 1 Then GoTo KaidaiSeigen
            Group壁率比面積３階.Enabled = True
            Numeric３階壁率面積上.BackColor = System.Drawing.Color.White
            Numeric３階壁率面積下.BackColor = System.Drawing.Color.White
            Numeric３階壁率面積左.BackColor = System.Drawing.Color.White
            Numeric３階壁率面積右.BackColor = System.Drawing.Color.White
            Label３階壁率面積上.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
            Label３階壁率面積下.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
            Label３階壁率面積左.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
            Label３階壁率面積右.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)
KaidaiSeigen:
            ' Sums the base area for each floor in use and each direction. JusokuChk picks
            ' TakakuMenseki when True and JusokuTakakuMenseki otherwise, and JusikuKoyaMenseki and
            ' JusikuBalMenseki are added in both cases. Example: 10 + 1.5 + 0.75 gives 12.25.
            For kaidai = 1 To Kaidate + 1
                For mati = 0 To 3
                    If JusokuChk = True Then
                        takamen2(kaidai, mati) = TakakuMenseki(kaidai, mati) + JusikuKoyaMenseki(kaidai, mati) + JusikuBalMenseki(kaidai, mati)
                    Else
                        takamen2(kaidai, mati) = JusokuTakakuMenseki(kaidai, mati) + JusikuKoyaMenseki(kaidai, mati) + JusikuBalMenseki(kaidai, mati)       '2010.01.07 修正
                    End If
                Next
            Next

            '＊＊＊＊＊  １階  ＊＊＊＊＊

            For mati = 0 To 3
                ' Floor 1 also takes rows 2 and 3 of JusikuKoyaMensekiTA1 for the same direction.
                ' Each is cut to two decimals by Fix(x * 100) / 100, which truncates toward zero
                ' rather than rounding, so 3.456 becomes 3.45 and -1.239 becomes -1.23.
                takamen2(1, mati) = takamen2(1, mati) + Fix(JusikuKoyaMensekiTA1(2, mati) * 100) / 100 + Fix(JusikuKoyaMensekiTA1(3, mati) * 100) / 100
            Next

            ' Each spin box starts enabled and is disabled when its sum is zero or negative, so
            ' only directions with positive area can be edited. The mapping is the same on every
            ' floor: the 上 box reads direction index 3, 下 index 2, 左 index 0 and 右 index 1.
            Numeric１階壁率面積上.Enabled = True
            Numeric１階壁率面積下.Enabled = True
            Numeric１階壁率面積左.Enabled = True
            Numeric１階壁率面積右.Enabled = True

            If takamen2(1, 3) > 0 Then
            Else
                Numeric１階壁率面積上.Enabled = False
            End If

            If takamen2(1, 2) > 0 Then
            Else
                Numeric１階壁率面積下.Enabled = False
            End If

            If takamen2(1, 0) > 0 Then
            Else
                Numeric１階壁率面積左.Enabled = False
            End If

            If takamen2(1, 1) > 0 Then
            Else
                Numeric１階壁率面積右.Enabled = False
            End If

            ' The window is the computed sum plus or minus 0.1, so a sum of 12.34 allows 12.24 to
            ' 12.44, and a zero sum gives -0.1 to 0.1. Minimum is set while Maximum is still 1000
            ' from the reset, so for sums up to 1000.1 it never passes Maximum, and the control
            ' lifts the current value 0 up to the new Minimum.
            Numeric１階壁率面積上.Minimum = takamen2(1, 3) - 0.1
            Numeric１階壁率面積下.Minimum = takamen2(1, 2) - 0.1
            Numeric１階壁率面積左.Minimum = takamen2(1, 0) - 0.1
            Numeric１階壁率面積右.Minimum = takamen2(1, 1) - 0.1

            Numeric１階壁率面積上.Maximum = takamen2(1, 3) + 0.1
            Numeric１階壁率面積下.Maximum = takamen2(1, 2) + 0.1
            Numeric１階壁率面積左.Maximum = takamen2(1, 0) + 0.1
            Numeric１階壁率面積右.Maximum = takamen2(1, 1) + 0.1

            ' With direct entry on, the stored MaxKaberituMenseki value is pulled into the window
            ' before it is assigned, because an out-of-range Value would be rejected. With a sum
            ' of 12.34, a stored 15 becomes 12.44, a stored 10 becomes 12.24, and 12.30 is kept as
            ' it is.
            If TyokuKaberituMensekiChk = True Then
                If MaxKaberituMenseki(1, 3) > takamen2(1, 3) + 0.1 Then MaxKaberituMenseki(1, 3) = takamen2(1, 3) + 0.1
                If MaxKaberituMenseki(1, 3) < takamen2(1, 3) - 0.1 Then MaxKaberituMenseki(1, 3) = takamen2(1, 3) - 0.1
                If MaxKaberituMenseki(1, 2) > takamen2(1, 2) + 0.1 Then MaxKaberituMenseki(1, 2) = takamen2(1, 2) + 0.1
                If MaxKaberituMenseki(1, 2) < takamen2(1, 2) - 0.1 Then MaxKaberituMenseki(1, 2) = takamen2(1, 2) - 0.1
                If MaxKaberituMenseki(1, 0) > takamen2(1, 0) + 0.1 Then MaxKaberituMenseki(1, 0) = takamen2(1, 0) + 0.1
                If MaxKaberituMenseki(1, 0) < takamen2(1, 0) - 0.1 Then MaxKaberituMenseki(1, 0) = takamen2(1, 0) - 0.1
                If MaxKaberituMenseki(1, 1) > takamen2(1, 1) + 0.1 Then MaxKaberituMenseki(1, 1) = takamen2(1, 1) + 0.1
                If MaxKaberituMenseki(1, 1) < takamen2(1, 1) - 0.1 Then MaxKaberituMenseki(1, 1) = takamen2(1, 1) - 0.1

                Numeric１階壁率面積上.Value = MaxKaberituMenseki(1, 3)
                Numeric１階壁率面積下.Value = MaxKaberituMenseki(1, 2)
                Numeric１階壁率面積左.Value = MaxKaberituMenseki(1, 0)
                Numeric１階壁率面積右.Value = MaxKaberituMenseki(1, 1)
            Else
                Numeric１階壁率面積上.Value = takamen2(1, 3)
                Numeric１階壁率面積下.Value = takamen2(1, 2)
                Numeric１階壁率面積左.Value = takamen2(1, 0)
                Numeric１階壁率面積右.Value = takamen2(1, 1)
            End If

            ' The labels always show the computed sum to two decimals, whichever branch filled the
            ' spin box, and serve as the reference for the comparison below.
            Label１階壁率面積上.Text = Format(Val(takamen2(1, 3)), "0.00")
            Label１階壁率面積下.Text = Format(Val(takamen2(1, 2)), "0.00")
            Label１階壁率面積左.Text = Format(Val(takamen2(1, 0)), "0.00")
            Label１階壁率面積右.Text = Format(Val(takamen2(1, 1)), "0.00")

            ' The stored array is overwritten with what each control now holds. After this call
            ' every processed entry lies within its window, and a value that was clamped is saved
            ' in its clamped form.
            MaxKaberituMenseki(1, 3) = Numeric１階壁率面積上.Value
            MaxKaberituMenseki(1, 2) = Numeric１階壁率面積下.Value
            MaxKaberituMenseki(1, 0) = Numeric１階壁率面積左.Value
            MaxKaberituMenseki(1, 1) = Numeric１階壁率面積右.Value

            ' A spin box whose value differs from its label's two-decimal figure is tinted cyan,
            ' marking a direction where the value in use is not the computed one. Matching values
            ' keep the white set above.
            If Val(Numeric１階壁率面積上.Value) <> Val(Label１階壁率面積上.Text) Then
                Numeric１階壁率面積上.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

            If Val(Numeric１階壁率面積下.Value) <> Val(Label１階壁率面積下.Text) Then
                Numeric１階壁率面積下.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

            If Val(Numeric１階壁率面積左.Value) <> Val(Label１階壁率面積左.Text) Then
                Numeric１階壁率面積左.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

            If Val(Numeric１階壁率面積右.Value) <> Val(Label１階壁率面積右.Text) Then
                Numeric１階壁率面積右.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

            ' A single-floor building jumps straight to clearing the flag, and rows 2 and 3 of
            ' MaxKaberituMenseki are left untouched.
            If Kaidate = 0 Then GoTo TairyokuDF壁率比面積Move
            '＊＊＊＊＊   ２階  ＊＊＊＊＊
            For mati = 0 To 3
                ' Floor 2 adds only row 3 of JusikuKoyaMensekiTA2, truncated to two decimals as on
                ' floor 1. The enabling, clamping, labelling, write-back and highlighting that
                ' follow repeat the floor 1 steps on row 2.
                takamen2(2, mati) = takamen2(2, mati) + Fix(JusikuKoyaMensekiTA2(3, mati) * 100) / 100
            Next
            Numeric２階壁率面積上.Enabled = True
            Numeric２階壁率面積下.Enabled = True
            Numeric２階壁率面積左.Enabled = True
            Numeric２階壁率面積右.Enabled = True

            If takamen2(2, 3) > 0 Then
            Else
                Numeric２階壁率面積上.Enabled = False
            End If

            If takamen2(2, 2) > 0 Then
            Else
                Numeric２階壁率面積下.Enabled = False
            End If

            If takamen2(2, 0) > 0 Then
            Else
                Numeric２階壁率面積左.Enabled = False
            End If

            If takamen2(2, 1) > 0 Then
            Else
                Numeric２階壁率面積右.Enabled = False
            End If

            Numeric２階壁率面積上.Minimum = takamen2(2, 3) - 0.1
            Numeric２階壁率面積下.Minimum = takamen2(2, 2) - 0.1
            Numeric２階壁率面積左.Minimum = takamen2(2, 0) - 0.1
            Numeric２階壁率面積右.Minimum = takamen2(2, 1) - 0.1

            Numeric２階壁率面積上.Maximum = takamen2(2, 3) + 0.1
            Numeric２階壁率面積下.Maximum = takamen2(2, 2) + 0.1
            Numeric２階壁率面積左.Maximum = takamen2(2, 0) + 0.1
            Numeric２階壁率面積右.Maximum = takamen2(2, 1) + 0.1

            If TyokuKaberituMensekiChk = True Then
                If MaxKaberituMenseki(2, 3) > takamen2(2, 3) + 0.1 Then MaxKaberituMenseki(2, 3) = takamen2(2, 3) + 0.1
                If MaxKaberituMenseki(2, 3) < takamen2(2, 3) - 0.1 Then MaxKaberituMenseki(2, 3) = takamen2(2, 3) - 0.1
                If MaxKaberituMenseki(2, 2) > takamen2(2, 2) + 0.1 Then MaxKaberituMenseki(2, 2) = takamen2(2, 2) + 0.1
                If MaxKaberituMenseki(2, 2) < takamen2(2, 2) - 0.1 Then MaxKaberituMenseki(2, 2) = takamen2(2, 2) - 0.1
                If MaxKaberituMenseki(2, 0) > takamen2(2, 0) + 0.1 Then MaxKaberituMenseki(2, 0) = takamen2(2, 0) + 0.1
                If MaxKaberituMenseki(2, 0) < takamen2(2, 0) - 0.1 Then MaxKaberituMenseki(2, 0) = takamen2(2, 0) - 0.1
                If MaxKaberituMenseki(2, 1) > takamen2(2, 1) + 0.1 Then MaxKaberituMenseki(2, 1) = takamen2(2, 1) + 0.1
                If MaxKaberituMenseki(2, 1) < takamen2(2, 1) - 0.1 Then MaxKaberituMenseki(2, 1) = takamen2(2, 1) - 0.1

                Numeric２階壁率面積上.Value = MaxKaberituMenseki(2, 3)
                Numeric２階壁率面積下.Value = MaxKaberituMenseki(2, 2)
                Numeric２階壁率面積左.Value = MaxKaberituMenseki(2, 0)
                Numeric２階壁率面積右.Value = MaxKaberituMenseki(2, 1)
            Else
                Numeric２階壁率面積上.Value = takamen2(2, 3)
                Numeric２階壁率面積下.Value = takamen2(2, 2)
                Numeric２階壁率面積左.Value = takamen2(2, 0)
                Numeric２階壁率面積右.Value = takamen2(2, 1)
            End If

            Label２階壁率面積上.Text = Format(Val(takamen2(2, 3)), "0.00")
            Label２階壁率面積下.Text = Format(Val(takamen2(2, 2)), "0.00")
            Label２階壁率面積左.Text = Format(Val(takamen2(2, 0)), "0.00")
            Label２階壁率面積右.Text = Format(Val(takamen2(2, 1)), "0.00")

            MaxKaberituMenseki(2, 3) = Numeric２階壁率面積上.Value
            MaxKaberituMenseki(2, 2) = Numeric２階壁率面積下.Value
            MaxKaberituMenseki(2, 0) = Numeric２階壁率面積左.Value
            MaxKaberituMenseki(2, 1) = Numeric２階壁率面積右.Value

            If Val(Numeric２階壁率面積上.Value) <> Val(Label２階壁率面積上.Text) Then
                Numeric２階壁率面積上.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

            If Val(Numeric２階壁率面積下.Value) <> Val(Label２階壁率面積下.Text) Then
                Numeric２階壁率面積下.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

            If Val(Numeric２階壁率面積左.Value) <> Val(Label２階壁率面積左.Text) Then
                Numeric２階壁率面積左.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

            If Val(Numeric２階壁率面積右.Value) <> Val(Label２階壁率面積右.Text) Then
                Numeric２階壁率面積右.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

            ' Two floors end here; a third floor is processed only when Kaidate is neither 0 nor
            ' 1.
            If Kaidate = 1 Then GoTo TairyokuDF壁率比面積Move
            '＊＊＊＊＊   ３階  ＊＊＊＊＊

            Numeric３階壁率面積上.Enabled = True
            Numeric３階壁率面積下.Enabled = True
            Numeric３階壁率面積左.Enabled = True
            Numeric３階壁率面積右.Enabled = True

            ' Floor 3 gets no extra area term: its sum is the base total from the summing loop,
            ' and the remaining steps mirror floors 1 and 2 on row 3.
            If takamen2(3, 3) > 0 Then
            Else
                Numeric３階壁率面積上.Enabled = False
            End If

            If takamen2(3, 2) > 0 Then
            Else
                Numeric３階壁率面積下.Enabled = False
            End If

            If takamen2(3, 0) > 0 Then
            Else
                Numeric３階壁率面積左.Enabled = False
            End If

            If takamen2(3, 1) > 0 Then
            Else
                Numeric３階壁率面積右.Enabled = False
            End If

            Numeric３階壁率面積上.Minimum = takamen2(3, 3) - 0.1
            Numeric３階壁率面積下.Minimum = takamen2(3, 2) - 0.1
            Numeric３階壁率面積左.Minimum = takamen2(3, 0) - 0.1
            Numeric３階壁率面積右.Minimum = takamen2(3, 1) - 0.1

            Numeric３階壁率面積上.Maximum = takamen2(3, 3) + 0.1
            Numeric３階壁率面積下.Maximum = takamen2(3, 2) + 0.1
            Numeric３階壁率面積左.Maximum = takamen2(3, 0) + 0.1
            Numeric３階壁率面積右.Maximum = takamen2(3, 1) + 0.1

            If TyokuKaberituMensekiChk = True Then
                If MaxKaberituMenseki(3, 3) > takamen2(3, 3) + 0.1 Then MaxKaberituMenseki(3, 3) = takamen2(3, 3) + 0.1
                If MaxKaberituMenseki(3, 3) < takamen2(3, 3) - 0.1 Then MaxKaberituMenseki(3, 3) = takamen2(3, 3) - 0.1
                If MaxKaberituMenseki(3, 2) > takamen2(3, 2) + 0.1 Then MaxKaberituMenseki(3, 2) = takamen2(3, 2) + 0.1
                If MaxKaberituMenseki(3, 2) < takamen2(3, 2) - 0.1 Then MaxKaberituMenseki(3, 2) = takamen2(3, 2) - 0.1
                If MaxKaberituMenseki(3, 0) > takamen2(3, 0) + 0.1 Then MaxKaberituMenseki(3, 0) = takamen2(3, 0) + 0.1
                If MaxKaberituMenseki(3, 0) < takamen2(3, 0) - 0.1 Then MaxKaberituMenseki(3, 0) = takamen2(3, 0) - 0.1
                If MaxKaberituMenseki(3, 1) > takamen2(3, 1) + 0.1 Then MaxKaberituMenseki(3, 1) = takamen2(3, 1) + 0.1
                If MaxKaberituMenseki(3, 1) < takamen2(3, 1) - 0.1 Then MaxKaberituMenseki(3, 1) = takamen2(3, 1) - 0.1

                Numeric３階壁率面積上.Value = MaxKaberituMenseki(3, 3)
                Numeric３階壁率面積下.Value = MaxKaberituMenseki(3, 2)
                Numeric３階壁率面積左.Value = MaxKaberituMenseki(3, 0)
                Numeric３階壁率面積右.Value = MaxKaberituMenseki(3, 1)
            Else
                Numeric３階壁率面積上.Value = takamen2(3, 3)
                Numeric３階壁率面積下.Value = takamen2(3, 2)
                Numeric３階壁率面積左.Value = takamen2(3, 0)
                Numeric３階壁率面積右.Value = takamen2(3, 1)
            End If

            Label３階壁率面積上.Text = Format(Val(takamen2(3, 3)), "0.00")
            Label３階壁率面積下.Text = Format(Val(takamen2(3, 2)), "0.00")
            Label３階壁率面積左.Text = Format(Val(takamen2(3, 0)), "0.00")
            Label３階壁率面積右.Text = Format(Val(takamen2(3, 1)), "0.00")

            MaxKaberituMenseki(3, 3) = Numeric３階壁率面積上.Value
            MaxKaberituMenseki(3, 2) = Numeric３階壁率面積下.Value
            MaxKaberituMenseki(3, 0) = Numeric３階壁率面積左.Value
            MaxKaberituMenseki(3, 1) = Numeric３階壁率面積右.Value

            If Val(Numeric３階壁率面積上.Value) <> Val(Label３階壁率面積上.Text) Then
                Numeric３階壁率面積上.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

            If Val(Numeric３階壁率面積下.Value) <> Val(Label３階壁率面積下.Text) Then
                Numeric３階壁率面積下.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

            If Val(Numeric３階壁率面積左.Value) <> Val(Label３階壁率面積左.Text) Then
                Numeric３階壁率面積左.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

            If Val(Numeric３階壁率面積右.Value) <> Val(Label３階壁率面積右.Text) Then
                Numeric３階壁率面積右.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
            End If

' Every path that reaches this label, after one, two or three floors, clears the flag to end the
' fill.
TairyokuDF壁率比面積Move:
            KaberituSiyoChk = False
        End If

    End Sub

End Class
