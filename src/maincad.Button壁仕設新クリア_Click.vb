' Clicking the clear button empties the text of all three combo boxes.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub Button壁仕設新クリア_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button壁仕設新クリア.Click
        Combo壁仕設新１.Text = ""
        Combo壁仕設新２.Text = ""
        Combo壁仕設新３.Text = ""
        ' Only boxes one and three are re-enabled, so box two keeps its current enabled state.
        Combo壁仕設新１.Enabled = True
        Combo壁仕設新３.Enabled = True
    End Sub
End Class
