Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each key is checked on its own, so the finished text is never validated as a date here.
    ''' </summary>
    Private Sub Text報告日2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text報告日2.KeyPress
        ' Enter goes first because the filter below would discard it.
        If e.KeyChar = Chr(13) Then         'Enterキーが押された時
            ' Moving focus here raises Text入力枠_Enter for Text調査年, which is in its Handles list, so
            ' the year box gets its text selected when TextSentakuChk is True.
            Text調査年.Focus()              '調査年月日にフォーカスを移す
            ' Because the Enter test comes first and the filter sits in an ElseIf, a carriage
            ' return never reaches the digit check below.
            e.Handled = True                '警告音が鳴るのを防ぐ
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) _
        AndAlso (e.KeyChar <> vbBack And e.KeyChar <> ".") Then         'e.Handled = Trueとするキーをここに追加する
            'ただし、バックスペースキーとピリオドでない場合

            e.Handled = True        '押されたキーを無効にする
        End If
    End Sub

    '入力枠に入ったとき、文字を選択状態にする（テキスト全選択）
    Private Sub Text入力枠_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles Text伝統柱寸法.Enter, Text報告年.Enter, Text報告年2.Enter, Text報告日.Enter, _
    Text報告日2.Enter, Text報告月.Enter, Text報告月2.Enter, Text市町村受付１.Enter, _
    Text市町村受付２.Enter, Text市町村受付３.Enter, Text市町村受付４.Enter, Text市町村受付５.Enter, _
    Text市町村受付６.Enter, Text老朽内存事象.Enter, Text老朽外存事象.Enter, Text老朽Ｂ存事象.Enter, _
    Text聞取他.Enter, Text聞取土塗厚.Enter, Text聞取筋１.Enter, Text聞取筋２.Enter, _
    Text調査備考.Enter, Text調査地階床.Enter, Text調査外壁材.Enter, Text調査屋根材.Enter, _
    Text調査工事内容１.Enter, Text調査工事内容２.Enter, Text調査工事内容３.Enter, Text調査工事内容４.Enter, _
    Text調査工事施工１.Enter, Text調査工事施工２.Enter, Text調査工事施工３.Enter, Text調査工事施工４.Enter, _
    Text調査工事特記.Enter, Text調査工事種別１.Enter, Text調査工事種別２.Enter, Text調査工事種別３.Enter, _
    Text調査工事種別４.Enter, Text調査年.Enter, Text調査延べ床.Enter, Text調査日.Enter, _
    Text調査月.Enter, Text調査柱スパン.Enter, Text調査柱径.Enter, Text調査構造特記.Enter, _
    Text調査樋材.Enter, Text調査申込住所.Enter, Text調査申込名称.Enter, Text調査申込所在地.Enter, _
    Text調査申込氏名.Enter, Text調査申込郵番.Enter, Text調査申込電話.Enter, Text調査短辺スパン.Enter, _
    Text調査竣工年.Enter, Text調査竣工月.Enter, Text調査竣工築年.Enter, Text調査階数地上.Enter, _
    Text調査階数地下.Enter, Text調査１階小屋.Enter, Text調査１階床.Enter, Text調査２階小屋.Enter, _
    Text調査２階床.Enter, Text調査３階小屋.Enter, Text調査３階床.Enter, Text調査吹抜縦.Enter, _
    Text調査吹抜横.Enter, Text診断技術者１.Enter, Text診断技術者２.Enter, Text診断技術者３.Enter, _
    Text診断技術者４.Enter, Text診断技術者５.Enter, Text診断技術者６.Enter, Text診断技術者７.Enter, _
    Text診断技術者８.Enter, Text診断技術者９.Enter, Text診断技術者１０.Enter, Text診断技術者１１.Enter, _
    Text診断技術者１２.Enter, Text診断技術者１３.Enter, Text診断技術者１４.Enter
        ' TextSentakuChk is the one flag read by both this handler and the MouseDown handler. When
        ' it is False, entering a box leaves the caret and selection as they were.
        If TextSentakuChk = True Then
            ' sender is typed Object, so SelectAll is bound at run time. Every control added to
            ' the Handles list must have a SelectAll method, or this call throws when the box is
            ' entered.
            sender.SelectAll()
        End If
    End Sub

    '入力枠をマウスクリックしたとき、文字を選択状態にする（テキスト全選択）
    Private Sub Text入力枠_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
    Handles Text伝統柱寸法.MouseDown, Text報告年.MouseDown, Text報告年2.MouseDown, Text報告日.MouseDown, _
    Text報告日2.MouseDown, Text報告月.MouseDown, Text報告月2.MouseDown, Text市町村受付１.MouseDown, _
    Text市町村受付２.MouseDown, Text市町村受付３.MouseDown, Text市町村受付４.MouseDown, Text市町村受付５.MouseDown, _
    Text市町村受付６.MouseDown, Text老朽内存事象.MouseDown, Text老朽外存事象.MouseDown, Text老朽Ｂ存事象.MouseDown, _
    Text聞取他.MouseDown, Text聞取土塗厚.MouseDown, Text聞取筋１.MouseDown, Text聞取筋２.MouseDown, _
    Text調査備考.MouseDown, Text調査地階床.MouseDown, Text調査外壁材.MouseDown, Text調査屋根材.MouseDown, _
    Text調査工事内容１.MouseDown, Text調査工事内容２.MouseDown, Text調査工事内容３.MouseDown, Text調査工事内容４.MouseDown, _
    Text調査工事施工１.MouseDown, Text調査工事施工２.MouseDown, Text調査工事施工３.MouseDown, Text調査工事施工４.MouseDown, _
    Text調査工事特記.MouseDown, Text調査工事種別１.MouseDown, Text調査工事種別２.MouseDown, Text調査工事種別３.MouseDown, _
    Text調査工事種別４.MouseDown, Text調査年.MouseDown, Text調査延べ床.MouseDown, Text調査日.MouseDown, _
    Text調査月.MouseDown, Text調査柱スパン.MouseDown, Text調査柱径.MouseDown, Text調査構造特記.MouseDown, _
    Text調査樋材.MouseDown, Text調査申込住所.MouseDown, Text調査申込名称.MouseDown, Text調査申込所在地.MouseDown, _
    Text調査申込氏名.MouseDown, Text調査申込郵番.MouseDown, Text調査申込電話.MouseDown, Text調査短辺スパン.MouseDown, _
    Text調査竣工年.MouseDown, Text調査竣工月.MouseDown, Text調査竣工築年.MouseDown, Text調査階数地上.MouseDown, _
    Text調査階数地下.MouseDown, Text調査１階小屋.MouseDown, Text調査１階床.MouseDown, Text調査２階小屋.MouseDown, _
    Text調査２階床.MouseDown, Text調査３階小屋.MouseDown, Text調査３階床.MouseDown, Text調査吹抜縦.MouseDown, _
    Text調査吹抜横.MouseDown, Text診断技術者１.MouseDown, Text診断技術者２.MouseDown, Text診断技術者３.MouseDown, _
    Text診断技術者４.MouseDown, Text診断技術者５.MouseDown, Text診断技術者６.MouseDown, Text診断技術者７.MouseDown, _
    Text診断技術者８.MouseDown, Text診断技術者９.MouseDown, Text診断技術者１０.MouseDown, Text診断技術者１１.MouseDown, _
    Text診断技術者１２.MouseDown, Text診断技術者１３.MouseDown, Text診断技術者１４.MouseDown
        ' MouseDown fires on every press, not only when focus arrives. With the flag on, clicking
        ' in a box that already has focus selects its whole text again.
        If TextSentakuChk = True Then
            ' This is the same run-time call as in the Enter handler. Keep both Handles lists in
            ' step so each box selects its text the same way from the keyboard and the mouse.
            sender.SelectAll()
        End If
    End Sub

End Class
