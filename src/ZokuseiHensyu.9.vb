Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by all fourteen size radio buttons. Each button's Tag holds its size code: 0 for
    ''' direct entry, 1 to 13 for the presets.
    ''' </summary>
    Private Sub Radio帖数入力_CheckedChanged(sender As Object, e As EventArgs) Handles Radio帖数125.CheckedChanged, Radio帖数45.CheckedChanged, Radio帖数3v.CheckedChanged, Radio帖数3h.CheckedChanged, Radio帖数2.CheckedChanged, Radio帖数1v.CheckedChanged, Radio帖数1h.CheckedChanged, Radio帖数10v.CheckedChanged, Radio帖数10h.CheckedChanged, Radio帖数05.CheckedChanged, Radio帖数8.CheckedChanged, Radio帖数6v.CheckedChanged, Radio帖数6h.CheckedChanged, Radio帖数直.CheckedChanged

        ' The code is stored before any branch, so a Tag outside 0 to 13 is still kept in
        ' TatamiMai.
        TatamiMai = sender.tag

        ' A negative Tag matches neither branch and leaves the fields as they were. A Tag above 13
        ' locks the fields without setting a size.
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

            ' Sizes are whole multiples of GRID, formatted to one decimal place. With GRID = 10,
            ' tag 5 gives X "40.0" and Y "60.0". Tags 2/3, 5/6, 8/9 and 11/12 are the same size
            ' turned 90 degrees.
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

End Class
