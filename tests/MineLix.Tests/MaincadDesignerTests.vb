Imports System.Reflection
Imports Xunit

Public Class MaincadDesignerTests

    ' The main window as the program makes it (MyApplication.OnCreateMainForm: New maincad).
    <Fact>
    Public Sub MainWindowHasItsBoardsTimerAndSidePanels()
        Using f As New MineLix.maincad()
            Dim bord = DirectCast(f.Controls.Find("main_bord", True).Single(), System.Windows.Forms.PictureBox)
            Assert.Same(f, bord.Parent)
            Assert.True(bord.Width > 0 AndAlso bord.Height > 0)
            Assert.Same(f, f.Controls.Find("sub_bord", True).Single().Parent)

            Dim t = DirectCast(f.GetType().GetProperty("Timer2", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f), System.Windows.Forms.Timer)
            Assert.NotNull(t.Site)
            Assert.Equal(1000, t.Interval)

            ' Part12: a setting panel's radios sit in their group on the first tab.
            Dim r = f.Controls.Find("Radio地域係数10", True).Single()
            Assert.Equal("GroupBox17", r.Parent.Name)
            Assert.Equal("Panel設計概要", r.Parent.Parent.Name)
        End Using
    End Sub

End Class
