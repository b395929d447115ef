' Keeps three building-spec radio buttons in step with the roof and floor weights and the type
' code YaneSyurui, highlights the checked button, sets HozonCHK, then calls HanteiSaikeisan so
' later results follow the new choice.
Option Strict Off
Option Explicit On

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '建物仕様ラジオボタンチェック
    Private Sub Radio建物仕様_CheckedChanged _
                        (sender As Object, e As EventArgs) _
                        Handles Radio軽い建物.CheckedChanged, Radio重い建物.CheckedChanged, Radio非常に重い建物.CheckedChanged
        HozonCHK = True
        ' Only the branch for the button now checked runs, so if one switch raises this event
        ' twice, both runs leave the same values; with none checked, the values stay unchanged.
        If Radio軽い建物.Checked = True Then
            Radio軽い建物.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio重い建物.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio非常に重い建物.BackColor = Color.FromKnownColor(KnownColor.Control)
            YaneJuryo = 1.43
            YukaJuryo = 2.15
            YaneSyurui = 0
            Label建物仕様.Text = "軽い建物"
        ElseIf Radio重い建物.Checked = True Then
            Radio軽い建物.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio重い建物.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio非常に重い建物.BackColor = Color.FromKnownColor(KnownColor.Control)
            YaneJuryo = 2.0
            YukaJuryo = 2.6
            YaneSyurui = 1
            Label建物仕様.Text = "重い建物"
        ElseIf Radio非常に重い建物.Checked = True Then
            Radio軽い建物.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio重い建物.BackColor = Color.FromKnownColor(KnownColor.Control)
            Radio非常に重い建物.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            YaneJuryo = 3.23
            YukaJuryo = 2.85
            YaneSyurui = 2
            Label建物仕様.Text = "非常重建物"
        End If
        ' Val turns a non-numeric Sekoreikaju(6) into 0, which hides the warning; it shows only
        ' when YaneSyurui (0 to 2 here) differs from YaneSyuruiKaju.
        If TaiShindan = 2 And TairyokuKeisan = 1 And Val(Sekoreikaju(6)) > 0 And YaneSyurui <> YaneSyuruiKaju Then
            MessageBox.Show("建物仕様と建物荷重が一致していません。" + vbCr + vbCr + "必ず、「床荷重・高さ入力」より、設定してください。", "建物仕様と建物荷重", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Runs even after the warning.
        Call HanteiSaikeisan()
    End Sub
End Class
