Public Class StartTests

    ' The program's start: My.Application's OnCreateMainForm takes My.Forms.maincad, and Run shows it.
    ' Its Load may warn (no サンプル.dat beside the program): Dialogs answers such boxes.
    <Fact>
    Public Sub MainFormStartsWithItsMenu()
        Dialogs.Answering()
        Dim f As maincad = My.Forms.maincad
        f.Show()
        Application.DoEvents()
        Assert.Same(f.MenuStrip1, f.MainMenuStrip)
        Assert.Contains(f.MainMenuStrip.Items.Cast(Of ToolStripItem)(), Function(i) i.Text = "ファイル")
    End Sub

End Class
