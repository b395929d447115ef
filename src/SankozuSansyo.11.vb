Partial Public Class SankozuSansyo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each key is checked on its own, so the finished text is never validated as a date here.
    ''' </summary>
    Private Sub Text報告日2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text報告日2.KeyPress
        ' Enter goes first because the filter below would discard it.
        If e.KeyChar = Chr(13) Then         'Enterキーが押された時
            Text調査年.Focus()              '調査年月日にフォーカスを移す
            e.Handled = True                '警告音が鳴るのを防ぐ
        ElseIf (e.KeyChar < "0" Or "9" < e.KeyChar) _
        AndAlso (e.KeyChar <> vbBack And e.KeyChar <> ".") Then         'e.Handled = Trueとするキーをここに追加する
            'ただし、バックスペースキーとピリオドでない場合

            e.Handled = True        '押されたキーを無効にする
        End If
    End Sub

End Class
