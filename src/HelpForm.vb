''' <summary>
''' Places the help window centred over maincad and 100 pixels below its top, keeps HelpFormChk True
''' while it is open, and on closing clears that flag and re-enables maincad.
''' </summary>
Public Class HelpForm

    Private Sub HelpForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Left = Int(maincad.Left + (maincad.Width - Me.Width) / 2)
        Me.Top = maincad.Top + 100

        HelpFormChk = True

    End Sub

    Private Sub HelpForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        HelpFormChk = False

        maincad.Enabled = True

    End Sub

    Private Sub Button閉じる_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button閉じる.Click
        Me.Close()
    End Sub
End Class
