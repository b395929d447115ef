' Copies this form's 老朽度 checkbox selections onto the matching 劣化度 checkboxes of the main form
' maincad, then calls SyosikiHozon_E and refreshes main-form labels and the caption. The handler
' first compares each source group with its target checkbox. It jumps to Label2 only when at least
' one pair differs; if every pair already agrees, or nothing at group level is checked, it goes
' straight to Label3. Past Label2 the user confirms, every target is rewritten from its source,
' and some 劣化点数 boxes are enabled or cleared. The steps after Label3 run on every path and end
' with an optional close of this form.
Imports System.IO.File

Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs as three phases linked by GoTo: a read-only comparison up to Label2, the confirmed
    ''' write-back between Label2 and Label3, and the finishing steps after Label3. The comparison
    ''' and write phases must use the same source-to-target pairs. If a pair is added to the write
    ''' phase only, a change in that pair alone never triggers the prompt. If it is added to the
    ''' comparison only, the mismatch survives the write and the prompt appears on every click.
    ''' </summary>
    Private Sub Button上書保存_Click(sender As Object, e As EventArgs) Handles Button上書保存.Click
        '「老朽度」のチェックの入っている項目を取得し、各々の「劣化度の調査」の項目に該当するものがある場合、チェックを入れる

        If Check老朽外存１０.Checked = False And Check老朽外存２０.Checked = False And Check老朽外存３０.Checked = False And Check老朽外存４０.Checked = False And Check老朽外存５０.Checked = False And Check老朽外存６０.Checked = False And Check老朽外存７０.Checked = False And Check老朽外存８０.Checked = False And Check老朽外存９０.Checked = False And Check老朽Ｂ存１０.Checked = False And Check老朽Ｂ存２０.Checked = False And Check老朽Ｂ存３０.Checked = False And Check老朽Ｂ存４０.Checked = False And Check老朽Ｂ存５０.Checked = False And Check老朽内存１０.Checked = False And Check老朽内存２０.Checked = False And Check老朽内存３０.Checked = False And Check老朽内存４０.Checked = False And Check老朽内存５０.Checked = False And Check老朽内存６０.Checked = False And Check老朽内存７０.Checked = False Then
            MessageBox.Show("老朽度に、何ら記載がありませんので、" & vbCr & "「劣化度の調査」に、反映しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' Jumping to Label3 bypasses both the comparison and the write-back, but
            ' SyosikiHozon_E and the caption update still run. The wait cursor was never set on
            ' this path, so resetting it later changes nothing.
            GoTo Label3
        End If
        ' The age radio buttons on maincad choose which target set is compared: 未満 uses targets
        ' １–９ here, and 以上 uses １–１３. If neither is checked, both blocks are skipped and only the
        ' 劣化点数 pairs below decide.
        If maincad.Radio劣化１０年未満.Checked = True Then
            ' Each pair is tested once for each direction of mismatch: a source group is checked
            ' but its target is clear, or the group is all clear but its target is checked. Either
            ' case means the write-back would change maincad, so control jumps to Label2. When
            ' both tests are false, the pair already agrees.
            If (Check老朽外存１０.Checked = True Or Check老朽外存２０.Checked = True) And maincad.Check劣化１０未満１.Checked = False Then
                GoTo Label2
            End If
            ' This is the reverse direction: every source in the group is clear while the target
            ' is still checked, so the write-back would clear it.
            If Check老朽外存１０.Checked = False And Check老朽外存２０.Checked = False And maincad.Check劣化１０未満１.Checked = True Then
                GoTo Label2
            End If
            If Check老朽外存３０.Checked = True And maincad.Check劣化１０未満２.Checked = False Then
                GoTo Label2
            End If
            If Check老朽外存３０.Checked = False And maincad.Check劣化１０未満２.Checked = True Then
                GoTo Label2
            End If
            If Check老朽外存４０.Checked = True And maincad.Check劣化１０未満３.Checked = False Then
                GoTo Label2
            End If
            If Check老朽外存４０.Checked = False And maincad.Check劣化１０未満３.Checked = True Then
                GoTo Label2
            End If
            ' Example: 外存５０ is clear, 外存７０ is checked and Check劣化１０未満４ is clear. The Or group is
            ' True and the target is False, so this test jumps to Label2. With 外存７０ cleared as
            ' well, neither this test nor the next one fires.
            If (Check老朽外存５０.Checked = True Or Check老朽外存６０.Checked = True Or Check老朽外存７０.Checked = True Or Check老朽外存８０.Checked = True) And maincad.Check劣化１０未満４.Checked = False Then
                GoTo Label2
            End If
            If Check老朽外存５０.Checked = False And Check老朽外存６０.Checked = False And Check老朽外存７０.Checked = False And Check老朽外存８０.Checked = False And maincad.Check劣化１０未満４.Checked = True Then
                GoTo Label2
            End If
            If Check老朽外存９０.Checked = True And maincad.Check劣化１０未満５.Checked = False Then
                GoTo Label2
            End If
            If Check老朽外存９０.Checked = False And maincad.Check劣化１０未満５.Checked = True Then
                GoTo Label2
            End If
            If Check老朽内存１０.Checked = True And maincad.Check劣化１０未満６.Checked = False Then
                GoTo Label2
            End If
            If Check老朽内存１０.Checked = False And maincad.Check劣化１０未満６.Checked = True Then
                GoTo Label2
            End If
            If (Check老朽内存２０.Checked = True Or Check老朽内存３０.Checked = True) And maincad.Check劣化１０未満７.Checked = False Then
                GoTo Label2
            End If
            If Check老朽内存２０.Checked = False And Check老朽内存３０.Checked = False And maincad.Check劣化１０未満７.Checked = True Then
                GoTo Label2
            End If
            If Check老朽内存４０.Checked = True And maincad.Check劣化１０未満８.Checked = False Then
                GoTo Label2
            End If
            If Check老朽内存４０.Checked = False And maincad.Check劣化１０未満８.Checked = True Then
                GoTo Label2
            End If
            ' 内存５０ has no pair in this 未満 block. It is compared with Check劣化１０未満１３ only in the
            ' conditional block further down, together with the Ｂ存 groups.
            If (Check老朽内存６０.Checked = True Or Check老朽内存７０.Checked = True) And maincad.Check劣化１０未満９.Checked = False Then
                GoTo Label2
            End If
            If Check老朽内存６０.Checked = False And Check老朽内存７０.Checked = False And maincad.Check劣化１０未満９.Checked = True Then
                GoTo Label2
            End If

        ElseIf maincad.Radio劣化１０年以上.Checked = True Then
            ' Targets １–５ use the same pairing as the 未満 block. Here the Ｂ存 groups and 内存５０ get
            ' their own targets ６–８ and １２ directly, giving thirteen pairs in all.
            If (Check老朽外存１０.Checked = True Or Check老朽外存２０.Checked = True) And maincad.Check劣化１０以上１.Checked = False Then
                GoTo Label2
            End If
            If Check老朽外存１０.Checked = False And Check老朽外存２０.Checked = False And maincad.Check劣化１０以上１.Checked = True Then
                GoTo Label2
            End If
            If Check老朽外存３０.Checked = True And maincad.Check劣化１０以上２.Checked = False Then
                GoTo Label2
            End If
            If Check老朽外存３０.Checked = False And maincad.Check劣化１０以上２.Checked = True Then
                GoTo Label2
            End If
            If Check老朽外存４０.Checked = True And maincad.Check劣化１０以上３.Checked = False Then
                GoTo Label2
            End If
            If Check老朽外存４０.Checked = False And maincad.Check劣化１０以上３.Checked = True Then
                GoTo Label2
            End If
            If (Check老朽外存５０.Checked = True Or Check老朽外存６０.Checked = True Or Check老朽外存７０.Checked = True Or Check老朽外存８０.Checked = True) And maincad.Check劣化１０以上４.Checked = False Then
                GoTo Label2
            End If
            If Check老朽外存５０.Checked = False And Check老朽外存６０.Checked = False And Check老朽外存７０.Checked = False And Check老朽外存８０.Checked = False And maincad.Check劣化１０以上４.Checked = True Then
                GoTo Label2
            End If
            If Check老朽外存９０.Checked = True And maincad.Check劣化１０以上５.Checked = False Then
                GoTo Label2
            End If
            If Check老朽外存９０.Checked = False And maincad.Check劣化１０以上５.Checked = True Then
                GoTo Label2
            End If
            ' These three Ｂ存 groups share target ６, the same trio that gates Check劣化点数６ under 未満.
            If (Check老朽Ｂ存１０.Checked = True Or Check老朽Ｂ存２０.Checked = True Or Check老朽Ｂ存３０.Checked = True) And maincad.Check劣化１０以上６.Checked = False Then
                GoTo Label2
            End If
            If Check老朽Ｂ存１０.Checked = False And Check老朽Ｂ存２０.Checked = False And Check老朽Ｂ存３０.Checked = False And maincad.Check劣化１０以上６.Checked = True Then
                GoTo Label2
            End If
            If Check老朽Ｂ存４０.Checked = True And maincad.Check劣化１０以上７.Checked = False Then
                GoTo Label2
            End If
            If Check老朽Ｂ存４０.Checked = False And maincad.Check劣化１０以上７.Checked = True Then
                GoTo Label2
            End If
            If Check老朽Ｂ存５０.Checked = True And maincad.Check劣化１０以上８.Checked = False Then
                GoTo Label2
            End If
            If Check老朽Ｂ存５０.Checked = False And maincad.Check劣化１０以上８.Checked = True Then
                GoTo Label2
            End If
            If Check老朽内存１０.Checked = True And maincad.Check劣化１０以上９.Checked = False Then
                GoTo Label2
            End If
            If Check老朽内存１０.Checked = False And maincad.Check劣化１０以上９.Checked = True Then
                GoTo Label2
            End If
            If (Check老朽内存２０.Checked = True Or Check老朽内存３０.Checked = True) And maincad.Check劣化１０以上１０.Checked = False Then
                GoTo Label2
            End If
            If Check老朽内存２０.Checked = False And Check老朽内存３０.Checked = False And maincad.Check劣化１０以上１０.Checked = True Then
                GoTo Label2
            End If
            If Check老朽内存４０.Checked = True And maincad.Check劣化１０以上１１.Checked = False Then
                GoTo Label2
            End If
            If Check老朽内存４０.Checked = False And maincad.Check劣化１０以上１１.Checked = True Then
                GoTo Label2
            End If
            ' 内存５０ pairs with target １２ only under 以上.
            If Check老朽内存５０.Checked = True And maincad.Check劣化１０以上１２.Checked = False Then
                GoTo Label2
            End If
            If Check老朽内存５０.Checked = False And maincad.Check劣化１０以上１２.Checked = True Then
                GoTo Label2
            End If
            If (Check老朽内存６０.Checked = True Or Check老朽内存７０.Checked = True) And maincad.Check劣化１０以上１３.Checked = False Then
                GoTo Label2
            End If
            If Check老朽内存６０.Checked = False And Check老朽内存７０.Checked = False And maincad.Check劣化１０以上１３.Checked = True Then
                GoTo Label2
            End If
        End If

        ' These 劣化点数 comparisons run whatever the radio state. They map sub-item checkboxes of
        ' each group onto one of thirteen 劣化点数 targets. The membership lists here must stay
        ' identical to the ones used in the write-back.
        If (Check老朽外存１１.Checked = True Or Check老朽外存１２.Checked = True Or Check老朽外存１３.Checked = True _
             Or Check老朽外存１４.Checked = True Or Check老朽外存１５.Checked = True Or Check老朽外存２１.Checked = True _
             Or Check老朽外存２２.Checked = True Or Check老朽外存２３.Checked = True Or Check老朽外存２４.Checked = True) And maincad.Check劣化点数１.Checked = False Then
            GoTo Label2
        End If
        ' The reverse test repeats every sub-item of the forward test, joined with And and
        ' compared with False. The two lists must be kept identical or one direction of change
        ' goes unnoticed.
        If Check老朽外存１１.Checked = False And Check老朽外存１２.Checked = False And Check老朽外存１３.Checked = False _
             And Check老朽外存１４.Checked = False And Check老朽外存１５.Checked = False And Check老朽外存２１.Checked = False _
             And Check老朽外存２２.Checked = False And Check老朽外存２３.Checked = False And Check老朽外存２４.Checked = False _
             And maincad.Check劣化点数１.Checked = True Then
            GoTo Label2
        End If
        If (Check老朽外存３１.Checked = True Or Check老朽外存３２.Checked = True Or Check老朽外存３３.Checked = True Or Check老朽外存３４.Checked = True Or Check老朽外存３５.Checked = True) And maincad.Check劣化点数２.Checked = False Then
            GoTo Label2
        End If
        If Check老朽外存３１.Checked = False And Check老朽外存３２.Checked = False And Check老朽外存３３.Checked = False And Check老朽外存３４.Checked = False And Check老朽外存３５.Checked = False And maincad.Check劣化点数２.Checked = True Then
            GoTo Label2
        End If
        If (Check老朽外存４１.Checked = True Or Check老朽外存４２.Checked = True Or Check老朽外存４３.Checked = True Or Check老朽外存４４.Checked = True Or Check老朽外存４５.Checked = True) And maincad.Check劣化点数３.Checked = False Then
            GoTo Label2
        End If
        If Check老朽外存４１.Checked = False And Check老朽外存４２.Checked = False And Check老朽外存４３.Checked = False And Check老朽外存４４.Checked = False And Check老朽外存４５.Checked = False And maincad.Check劣化点数３.Checked = True Then
            GoTo Label2
        End If
        ' This is the widest group: 外存 sub-items from the 50s through the 80s all feed Check劣化点数４,
        ' matching how target ４ above combines 外存５０–８０.
        If (Check老朽外存５１.Checked = True Or Check老朽外存５２.Checked = True Or Check老朽外存５３.Checked = True _
             Or Check老朽外存５４.Checked = True Or Check老朽外存５５.Checked = True Or Check老朽外存５６.Checked = True _
             Or Check老朽外存６１.Checked = True Or Check老朽外存６２.Checked = True Or Check老朽外存６３.Checked = True _
             Or Check老朽外存６４.Checked = True Or Check老朽外存６５.Checked = True Or Check老朽外存７１.Checked = True _
             Or Check老朽外存７２.Checked = True Or Check老朽外存７３.Checked = True Or Check老朽外存７４.Checked = True _
             Or Check老朽外存７５.Checked = True Or Check老朽外存７６.Checked = True Or Check老朽外存７７.Checked = True _
             Or Check老朽外存８１.Checked = True Or Check老朽外存８２.Checked = True Or Check老朽外存８３.Checked = True) And maincad.Check劣化点数４.Checked = False Then
            GoTo Label2
        End If
        If Check老朽外存５１.Checked = False And Check老朽外存５２.Checked = False And Check老朽外存５３.Checked = False _
             And Check老朽外存５４.Checked = False And Check老朽外存５５.Checked = False And Check老朽外存５６.Checked = False _
             And Check老朽外存６１.Checked = False And Check老朽外存６２.Checked = False And Check老朽外存６３.Checked = False _
             And Check老朽外存６４.Checked = False And Check老朽外存６５.Checked = False And Check老朽外存７１.Checked = False _
             And Check老朽外存７２.Checked = False And Check老朽外存７３.Checked = False And Check老朽外存７４.Checked = False _
             And Check老朽外存７５.Checked = False And Check老朽外存７６.Checked = False And Check老朽外存７７.Checked = False _
             And Check老朽外存８１.Checked = False And Check老朽外存８２.Checked = False And Check老朽外存８３.Checked = False _
             And maincad.Check劣化点数４.Checked = True Then
            GoTo Label2
        End If
        If (Check老朽外存９１.Checked = True Or Check老朽外存９２.Checked = True Or Check老朽外存９３.Checked = True Or Check老朽外存９４.Checked = True Or Check老朽外存９５.Checked = True) And maincad.Check劣化点数５.Checked = False Then
            GoTo Label2
        End If
        If Check老朽外存９１.Checked = False And Check老朽外存９２.Checked = False And Check老朽外存９３.Checked = False And Check老朽外存９４.Checked = False And Check老朽外存９５.Checked = False And maincad.Check劣化点数５.Checked = True Then
            GoTo Label2
        End If
        ' All Ｂ存 sub-items of the 10s, 20s and 30s feed Check劣化点数６, in parallel with 以上６, which
        ' takes Ｂ存１０–３０.
        If (Check老朽Ｂ存１１.Checked = True Or Check老朽Ｂ存１２.Checked = True Or Check老朽Ｂ存１３.Checked = True Or Check老朽Ｂ存１４.Checked = True Or Check老朽Ｂ存１５.Checked = True Or Check老朽Ｂ存１６.Checked = True Or Check老朽Ｂ存２１.Checked = True Or Check老朽Ｂ存２２.Checked = True Or Check老朽Ｂ存２３.Checked = True Or Check老朽Ｂ存２４.Checked = True Or Check老朽Ｂ存２５.Checked = True Or Check老朽Ｂ存３１.Checked = True Or Check老朽Ｂ存３２.Checked = True Or Check老朽Ｂ存３３.Checked = True Or Check老朽Ｂ存３４.Checked = True Or Check老朽Ｂ存３５.Checked = True Or Check老朽Ｂ存３６.Checked = True Or Check老朽Ｂ存３７.Checked = True) And maincad.Check劣化点数６.Checked = False Then
            GoTo Label2
        End If
        If Check老朽Ｂ存１１.Checked = False And Check老朽Ｂ存１２.Checked = False And Check老朽Ｂ存１３.Checked = False And Check老朽Ｂ存１４.Checked = False And Check老朽Ｂ存１５.Checked = False And Check老朽Ｂ存１６.Checked = False And Check老朽Ｂ存２１.Checked = False And Check老朽Ｂ存２２.Checked = False And Check老朽Ｂ存２３.Checked = False And Check老朽Ｂ存２４.Checked = False And Check老朽Ｂ存２５.Checked = False And Check老朽Ｂ存３１.Checked = False And Check老朽Ｂ存３２.Checked = False And Check老朽Ｂ存３３.Checked = False And Check老朽Ｂ存３４.Checked = False And Check老朽Ｂ存３５.Checked = False And Check老朽Ｂ存３６.Checked = False And Check老朽Ｂ存３７.Checked = False And maincad.Check劣化点数６.Checked = True Then
            GoTo Label2
        End If
        If (Check老朽Ｂ存４１.Checked = True Or Check老朽Ｂ存４２.Checked = True Or Check老朽Ｂ存４３.Checked = True Or Check老朽Ｂ存４４.Checked = True) And maincad.Check劣化点数７.Checked = False Then
            GoTo Label2
        End If
        If Check老朽Ｂ存４１.Checked = False And Check老朽Ｂ存４２.Checked = False And Check老朽Ｂ存４３.Checked = False And Check老朽Ｂ存４４.Checked = False And maincad.Check劣化点数７.Checked = True Then
            GoTo Label2
        End If
        If (Check老朽Ｂ存５１.Checked = True Or Check老朽Ｂ存５２.Checked = True) And maincad.Check劣化点数８.Checked = False Then
            GoTo Label2
        End If
        If Check老朽Ｂ存５１.Checked = False And Check老朽Ｂ存５２.Checked = False And maincad.Check劣化点数８.Checked = True Then
            GoTo Label2
        End If
        If (Check老朽内存１１.Checked = True Or Check老朽内存１２.Checked = True Or Check老朽内存１３.Checked = True Or Check老朽内存１４.Checked = True) And maincad.Check劣化点数９.Checked = False Then
            GoTo Label2
        End If
        If Check老朽内存１１.Checked = False And Check老朽内存１２.Checked = False And Check老朽内存１３.Checked = False And Check老朽内存１４.Checked = False And maincad.Check劣化点数９.Checked = True Then
            GoTo Label2
        End If
        ' 内存 sub-items of the 20s and 30s feed Check劣化点数１０, just as 内存２０ and ３０ share one age
        ' target.
        If (Check老朽内存２１.Checked = True Or Check老朽内存２２.Checked = True Or Check老朽内存３１.Checked = True Or Check老朽内存３２.Checked = True Or Check老朽内存３３.Checked = True Or Check老朽内存３４.Checked = True Or Check老朽内存３５.Checked = True Or Check老朽内存３６.Checked = True) And maincad.Check劣化点数１０.Checked = False Then
            GoTo Label2
        End If
        If Check老朽内存２１.Checked = False And Check老朽内存２２.Checked = False And Check老朽内存３１.Checked = False And Check老朽内存３２.Checked = False And Check老朽内存３３.Checked = False And Check老朽内存３４.Checked = False And Check老朽内存３５.Checked = False And Check老朽内存３６.Checked = False And maincad.Check劣化点数１０.Checked = True Then
            GoTo Label2
        End If
        If (Check老朽内存４１.Checked = True Or Check老朽内存４２.Checked = True Or Check老朽内存４３.Checked = True) And maincad.Check劣化点数１１.Checked = False Then
            GoTo Label2
        End If
        If Check老朽内存４１.Checked = False And Check老朽内存４２.Checked = False And Check老朽内存４３.Checked = False And maincad.Check劣化点数１１.Checked = True Then
            GoTo Label2
        End If
        If (Check老朽内存５１.Checked = True Or Check老朽内存５２.Checked = True Or Check老朽内存５３.Checked = True) And maincad.Check劣化点数１２.Checked = False Then
            GoTo Label2
        End If
        If Check老朽内存５１.Checked = False And Check老朽内存５２.Checked = False And Check老朽内存５３.Checked = False And maincad.Check劣化点数１２.Checked = True Then
            GoTo Label2
        End If
        If (Check老朽内存６１.Checked = True Or Check老朽内存７１.Checked = True Or Check老朽内存７２.Checked = True Or Check老朽内存７３.Checked = True) And maincad.Check劣化点数１３.Checked = False Then
            GoTo Label2
        End If
        If Check老朽内存６１.Checked = False And Check老朽内存７１.Checked = False And Check老朽内存７２.Checked = False And Check老朽内存７３.Checked = False And maincad.Check劣化点数１３.Checked = True Then
            GoTo Label2
        End If

        ' Reaching this point means every 劣化点数 pair already matches. Reading maincad's 劣化点数 boxes
        ' therefore gives the same result the write-back will compute, which keeps this test in
        ' step with the identical test after the write.
        If maincad.Radio劣化１０年未満.Checked = True Then
            ' Points ６, ７, ８ and １２ are left out of this trigger list. Those are the boxes whose
            ' Enabled state the write-back toggles, so the decision never depends on boxes that
            ' the block may itself clear.
            If maincad.Check劣化点数１.Checked = True Or maincad.Check劣化点数２.Checked = True Or maincad.Check劣化点数３.Checked = True Or maincad.Check劣化点数４.Checked = True Or maincad.Check劣化点数５.Checked = True Or maincad.Check劣化点数９.Checked = True Or maincad.Check劣化点数１０.Checked = True Or maincad.Check劣化点数１１.Checked = True Or maincad.Check劣化点数１３.Checked = True Then
                If (Check老朽Ｂ存１０.Checked = True Or Check老朽Ｂ存２０.Checked = True Or Check老朽Ｂ存３０.Checked = True) And maincad.Check劣化１０未満１０.Checked = False Then
                    GoTo Label2
                End If
                ' If no listed 劣化点数 is checked, these four Ｂ存 and 内存５０ pairs are not compared at
                ' all under 未満.
                If Check老朽Ｂ存１０.Checked = False And Check老朽Ｂ存２０.Checked = False And Check老朽Ｂ存３０.Checked = False And maincad.Check劣化１０未満１０.Checked = True Then
                    GoTo Label2
                End If
                If Check老朽Ｂ存４０.Checked = True And maincad.Check劣化１０未満１１.Checked = False Then
                    GoTo Label2
                End If
                If Check老朽Ｂ存４０.Checked = False And maincad.Check劣化１０未満１１.Checked = True Then
                    GoTo Label2
                End If
                If Check老朽Ｂ存５０.Checked = True And maincad.Check劣化１０未満１２.Checked = False Then
                    GoTo Label2
                End If
                If Check老朽Ｂ存５０.Checked = False And maincad.Check劣化１０未満１２.Checked = True Then
                    GoTo Label2
                End If
                ' This is the only place where 内存５０ is compared under 未満, against target １３.
                If Check老朽内存５０.Checked = True And maincad.Check劣化１０未満１３.Checked = False Then
                    GoTo Label2
                End If
                If Check老朽内存５０.Checked = False And maincad.Check劣化１０未満１３.Checked = True Then
                    GoTo Label2
                End If
            End If
        End If
        ' Falling through to here means no pair differed, so the confirmation and the write-back
        ' are skipped and nothing on maincad changes before Label3.
        GoTo Label3
Label2:

        ' Answering No also goes to Label3, so the finishing steps run with maincad untouched. Yes
        ' is the default button.
        If MessageBox.Show("「老朽度」の内容を、「劣化度の調査」に" & vbCr & "反映します。" & vbCr & vbCr & "よろしいですか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
            GoTo Label3
        End If
        ' The wait cursor is set only on the TabControl. It is reset after Label3, which every
        ' path from here reaches.
        TabControl1.Cursor = Cursors.WaitCursor
        'チェックの入っている項目を取得し、「劣化度の調査」に反映

        If maincad.Radio劣化１０年未満.Checked = True Then

            ' Each target is assigned in both directions rather than only set, so a box checked
            ' earlier is cleared when its source group is now empty.
            If Check老朽外存１０.Checked = True Or Check老朽外存２０.Checked = True Then
                maincad.Check劣化１０未満１.Checked = True
            Else
                maincad.Check劣化１０未満１.Checked = False
            End If

            If Check老朽外存３０.Checked = True Then
                maincad.Check劣化１０未満２.Checked = True
            Else
                maincad.Check劣化１０未満２.Checked = False
            End If

            If Check老朽外存４０.Checked = True Then
                maincad.Check劣化１０未満３.Checked = True
            Else
                maincad.Check劣化１０未満３.Checked = False
            End If

            ' Four source rows collapse into one target: if any of 外存５０, ６０, ７０ or ８０ is checked,
            ' Check劣化１０未満４ is set.
            If Check老朽外存５０.Checked = True Or Check老朽外存６０.Checked = True Or Check老朽外存７０.Checked = True Or Check老朽外存８０.Checked = True Then
                maincad.Check劣化１０未満４.Checked = True
            Else
                maincad.Check劣化１０未満４.Checked = False
            End If

            If Check老朽外存９０.Checked = True Then
                maincad.Check劣化１０未満５.Checked = True
            Else
                maincad.Check劣化１０未満５.Checked = False
            End If

            If Check老朽内存１０.Checked = True Then
                maincad.Check劣化１０未満６.Checked = True
            Else
                maincad.Check劣化１０未満６.Checked = False
            End If

            If Check老朽内存２０.Checked = True Or Check老朽内存３０.Checked = True Then
                maincad.Check劣化１０未満７.Checked = True
            Else
                maincad.Check劣化１０未満７.Checked = False
            End If

            If Check老朽内存４０.Checked = True Then
                maincad.Check劣化１０未満８.Checked = True
            Else
                maincad.Check劣化１０未満８.Checked = False
            End If

            ' Under 未満, 内存５０ is skipped between targets ８ and ９. Its target １３ is handled by the
            ' conditional block later.
            If Check老朽内存６０.Checked = True Or Check老朽内存７０.Checked = True Then
                maincad.Check劣化１０未満９.Checked = True
            Else
                maincad.Check劣化１０未満９.Checked = False
            End If

        ElseIf maincad.Radio劣化１０年以上.Checked = True Then

            ' The 以上 write-back mirrors the 以上 comparison pair by pair, and both must keep the
            ' same group membership.
            If Check老朽外存１０.Checked = True Or Check老朽外存２０.Checked = True Then
                maincad.Check劣化１０以上１.Checked = True
            Else
                maincad.Check劣化１０以上１.Checked = False
            End If

            If Check老朽外存３０.Checked = True Then
                maincad.Check劣化１０以上２.Checked = True
            Else
                maincad.Check劣化１０以上２.Checked = False
            End If

            If Check老朽外存４０.Checked = True Then
                maincad.Check劣化１０以上３.Checked = True
            Else
                maincad.Check劣化１０以上３.Checked = False
            End If

            If Check老朽外存５０.Checked = True Or Check老朽外存６０.Checked = True Or Check老朽外存７０.Checked = True Or Check老朽外存８０.Checked = True Then
                maincad.Check劣化１０以上４.Checked = True
            Else
                maincad.Check劣化１０以上４.Checked = False
            End If

            If Check老朽外存９０.Checked = True Then
                maincad.Check劣化１０以上５.Checked = True
            Else
                maincad.Check劣化１０以上５.Checked = False
            End If

            ' Under 以上, the Ｂ存 groups and 内存５０ are written directly. Under 未満 they are written
            ' only by the conditional block that follows the 劣化点数 targets.
            If Check老朽Ｂ存１０.Checked = True Or Check老朽Ｂ存２０.Checked = True Or Check老朽Ｂ存３０.Checked = True Then
                maincad.Check劣化１０以上６.Checked = True
            Else
                maincad.Check劣化１０以上６.Checked = False
            End If

            If Check老朽Ｂ存４０.Checked = True Then
                maincad.Check劣化１０以上７.Checked = True
            Else
                maincad.Check劣化１０以上７.Checked = False
            End If

            If Check老朽Ｂ存５０.Checked = True Then
                maincad.Check劣化１０以上８.Checked = True
            Else
                maincad.Check劣化１０以上８.Checked = False
            End If

            If Check老朽内存１０.Checked = True Then
                maincad.Check劣化１０以上９.Checked = True
            Else
                maincad.Check劣化１０以上９.Checked = False
            End If

            If Check老朽内存２０.Checked = True Or Check老朽内存３０.Checked = True Then
                maincad.Check劣化１０以上１０.Checked = True
            Else
                maincad.Check劣化１０以上１０.Checked = False
            End If

            If Check老朽内存４０.Checked = True Then
                maincad.Check劣化１０以上１１.Checked = True
            Else
                maincad.Check劣化１０以上１１.Checked = False
            End If

            If Check老朽内存５０.Checked = True Then
                maincad.Check劣化１０以上１２.Checked = True
            Else
                maincad.Check劣化１０以上１２.Checked = False
            End If

            If Check老朽内存６０.Checked = True Or Check老朽内存７０.Checked = True Then
                maincad.Check劣化１０以上１３.Checked = True
            Else
                maincad.Check劣化１０以上１３.Checked = False
            End If
        End If

        ' The 劣化点数 targets are written regardless of the age radio. They must be written before
        ' the conditional block below, which reads them and may clear ６, ７, ８ and １２ again.
        If Check老朽外存１１.Checked = True Or Check老朽外存１２.Checked = True Or Check老朽外存１３.Checked = True _
             Or Check老朽外存１４.Checked = True Or Check老朽外存１５.Checked = True Or Check老朽外存２１.Checked = True _
             Or Check老朽外存２２.Checked = True Or Check老朽外存２３.Checked = True Or Check老朽外存２４.Checked = True Then
            maincad.Check劣化点数１.Checked = True
        Else
            maincad.Check劣化点数１.Checked = False
        End If

        If Check老朽外存３１.Checked = True Or Check老朽外存３２.Checked = True Or Check老朽外存３３.Checked = True _
             Or Check老朽外存３４.Checked = True Or Check老朽外存３５.Checked = True Then
            maincad.Check劣化点数２.Checked = True
        Else
            maincad.Check劣化点数２.Checked = False
        End If

        If Check老朽外存４１.Checked = True Or Check老朽外存４２.Checked = True Or Check老朽外存４３.Checked = True _
             Or Check老朽外存４４.Checked = True Or Check老朽外存４５.Checked = True Then
            maincad.Check劣化点数３.Checked = True
        Else
            maincad.Check劣化点数３.Checked = False
        End If

        If Check老朽外存５１.Checked = True Or Check老朽外存５２.Checked = True Or Check老朽外存５３.Checked = True _
             Or Check老朽外存５４.Checked = True Or Check老朽外存５５.Checked = True Or Check老朽外存５６.Checked = True _
             Or Check老朽外存６１.Checked = True Or Check老朽外存６２.Checked = True Or Check老朽外存６３.Checked = True _
             Or Check老朽外存６４.Checked = True Or Check老朽外存６５.Checked = True Or Check老朽外存７１.Checked = True _
             Or Check老朽外存７２.Checked = True Or Check老朽外存７３.Checked = True Or Check老朽外存７４.Checked = True _
             Or Check老朽外存７５.Checked = True Or Check老朽外存７６.Checked = True Or Check老朽外存７７.Checked = True _
             Or Check老朽外存８１.Checked = True Or Check老朽外存８２.Checked = True Or Check老朽外存８３.Checked = True Then
            maincad.Check劣化点数４.Checked = True
        Else
            maincad.Check劣化点数４.Checked = False
        End If

        If Check老朽外存９１.Checked = True Or Check老朽外存９２.Checked = True Or Check老朽外存９３.Checked = True _
             Or Check老朽外存９４.Checked = True Or Check老朽外存９５.Checked = True Then
            maincad.Check劣化点数５.Checked = True
        Else
            maincad.Check劣化点数５.Checked = False
        End If

        If Check老朽Ｂ存１１.Checked = True Or Check老朽Ｂ存１２.Checked = True Or Check老朽Ｂ存１３.Checked = True _
             Or Check老朽Ｂ存１４.Checked = True Or Check老朽Ｂ存１５.Checked = True Or Check老朽Ｂ存１６.Checked = True _
             Or Check老朽Ｂ存２１.Checked = True Or Check老朽Ｂ存２２.Checked = True Or Check老朽Ｂ存２３.Checked = True _
             Or Check老朽Ｂ存２４.Checked = True Or Check老朽Ｂ存２５.Checked = True Or Check老朽Ｂ存３１.Checked = True _
             Or Check老朽Ｂ存３２.Checked = True Or Check老朽Ｂ存３３.Checked = True Or Check老朽Ｂ存３４.Checked = True _
             Or Check老朽Ｂ存３５.Checked = True Or Check老朽Ｂ存３６.Checked = True Or Check老朽Ｂ存３７.Checked = True Then
            maincad.Check劣化点数６.Checked = True
        Else
            maincad.Check劣化点数６.Checked = False
        End If

        If Check老朽Ｂ存４１.Checked = True Or Check老朽Ｂ存４２.Checked = True Or Check老朽Ｂ存４３.Checked = True _
             Or Check老朽Ｂ存４４.Checked = True Then
            maincad.Check劣化点数７.Checked = True
        Else
            maincad.Check劣化点数７.Checked = False
        End If

        ' Only two Ｂ存 sub-items feed Check劣化点数８.
        If Check老朽Ｂ存５１.Checked = True Or Check老朽Ｂ存５２.Checked = True Then
            maincad.Check劣化点数８.Checked = True
        Else
            maincad.Check劣化点数８.Checked = False
        End If

        If Check老朽内存１１.Checked = True Or Check老朽内存１２.Checked = True Or Check老朽内存１３.Checked = True _
             Or Check老朽内存１４.Checked = True Then
            maincad.Check劣化点数９.Checked = True
        Else
            maincad.Check劣化点数９.Checked = False
        End If

        If Check老朽内存２１.Checked = True Or Check老朽内存２２.Checked = True Or Check老朽内存３１.Checked = True _
             Or Check老朽内存３２.Checked = True Or Check老朽内存３３.Checked = True Or Check老朽内存３４.Checked = True _
             Or Check老朽内存３５.Checked = True Or Check老朽内存３６.Checked = True Then
            maincad.Check劣化点数１０.Checked = True
        Else
            maincad.Check劣化点数１０.Checked = False
        End If

        If Check老朽内存４１.Checked = True Or Check老朽内存４２.Checked = True Or Check老朽内存４３.Checked = True Then
            maincad.Check劣化点数１１.Checked = True
        Else
            maincad.Check劣化点数１１.Checked = False
        End If

        If Check老朽内存５１.Checked = True Or Check老朽内存５２.Checked = True Or Check老朽内存５３.Checked = True Then
            maincad.Check劣化点数１２.Checked = True
        Else
            maincad.Check劣化点数１２.Checked = False
        End If

        ' Check劣化点数１３ combines 内存６１ with the 70s sub-items, matching target 以上１３, which takes 内存６０
        ' and ７０.
        If Check老朽内存６１.Checked = True Or Check老朽内存７１.Checked = True Or Check老朽内存７２.Checked = True _
             Or Check老朽内存７３.Checked = True Then
            maincad.Check劣化点数１３.Checked = True
        Else
            maincad.Check劣化点数１３.Checked = False
        End If

        ' This test reads the 劣化点数 values just written, not the state at entry. Example: under 未満
        ' with 外存１１ checked, the write above sets Check劣化点数１, so this block runs. If no listed 点数
        ' source is checked, the block is skipped and the Enabled states of ６, ７, ８ and １２ stay as
        ' they were.
        If maincad.Radio劣化１０年未満.Checked = True And (maincad.Check劣化点数１.Checked = True Or maincad.Check劣化点数２.Checked = True Or maincad.Check劣化点数３.Checked = True Or maincad.Check劣化点数４.Checked = True Or maincad.Check劣化点数５.Checked = True Or maincad.Check劣化点数９.Checked = True Or maincad.Check劣化点数１０.Checked = True Or maincad.Check劣化点数１１.Checked = True Or maincad.Check劣化点数１３.Checked = True) Then
            ' When the group-level Ｂ存１０–３０ are all clear, Check劣化点数６ is disabled and cleared,
            ' overriding the value just written from the Ｂ存 sub-items. When any of them is
            ' checked, the box is re-enabled and keeps that value.
            If Check老朽Ｂ存１０.Checked = True Or Check老朽Ｂ存２０.Checked = True Or Check老朽Ｂ存３０.Checked = True Then
                maincad.Check劣化１０未満１０.Checked = True
                maincad.Check劣化点数６.Enabled = True
            Else
                maincad.Check劣化１０未満１０.Checked = False
                maincad.Check劣化点数６.Enabled = False
                maincad.Check劣化点数６.Checked = False
            End If

            ' Ｂ存４０ alone writes Check劣化１０未満１１ and gates Check劣化点数７.
            If Check老朽Ｂ存４０.Checked = True Then
                maincad.Check劣化１０未満１１.Checked = True
                maincad.Check劣化点数７.Enabled = True
            Else
                maincad.Check劣化１０未満１１.Checked = False
                maincad.Check劣化点数７.Enabled = False
                maincad.Check劣化点数７.Checked = False
            End If

            If Check老朽Ｂ存５０.Checked = True Then
                maincad.Check劣化１０未満１２.Checked = True
                maincad.Check劣化点数８.Enabled = True
            Else
                maincad.Check劣化１０未満１２.Checked = False
                maincad.Check劣化点数８.Enabled = False
                maincad.Check劣化点数８.Checked = False
            End If

            ' 内存５０ and Check劣化点数１２ get the same gating; this is the fourth and last box handled
            ' this way.
            If Check老朽内存５０.Checked = True Then
                maincad.Check劣化１０未満１３.Checked = True
                maincad.Check劣化点数１２.Enabled = True
            Else
                maincad.Check劣化１０未満１３.Checked = False
                maincad.Check劣化点数１２.Enabled = False
                maincad.Check劣化点数１２.Checked = False
            End If
        End If

        ' This message is shown only after a confirmed write-back, since every skip path jumps
        ' past it to Label3.
        MessageBox.Show("既に、床・耐力壁等が入力されていて、" & vbCr & "上部構造評点が、計算されている時、" & vbCr & "変化する場合がありますので、" & vbCr & vbCr & "「建物概要」の「評点再計算」を" & vbCr & "行う必要があります。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

' Every path through the handler ends here: the no-selection exit, the no-difference exit, a No at
' the confirmation, and a completed write-back.
Label3:

        ' Runs on every path, before the labels below read elements ３ and ４ of EhimeSyosiki.
        SyosikiHozon_E()

        ' Both labels get a leading full-width space before the element text.
        maincad.Label報告申込氏名.Text = "　" & EhimeSyosiki(3)
        maincad.Label報告申込住所.Text = "　" & EhimeSyosiki(4)
        'フォームをキャプション変更
        TabControl1.Cursor = Cursors.Default


        ' Element ３ supplies both the name label and the window caption. When it holds text, the
        ' caption shows it followed by 様.
        If EhimeSyosiki(3) = "" Then
            maincad.Text = "耐震Ｃｈｅｃｋ５"
        Else
            maincad.Text = "耐震Ｃｈｅｃｋ５　　　" & EhimeSyosiki(3) & "　様"
        End If


        ' Button2 is the default, so pressing Enter answers No and keeps the form open; only Yes
        ' closes it.
        If MessageBox.Show("内容を、設定しました。" & vbCr & vbCr & "「報告書作成」を、終了します。" & vbCr & vbCr & "よろしいですか？", "設定確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then

            ' Close applies to this SankozuSansyo form, not to maincad, whose checkboxes keep the
            ' values written above.
            Close()
        End If

    End Sub


End Class
