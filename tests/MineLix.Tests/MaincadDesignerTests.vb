Public Class MaincadDesignerTests

    ' The main window as the program makes it: its boards, its autosave timer and a setting group of the first tab.
    <Fact>
    Public Sub MainWindowHasItsBoardsTimerAndSettingGroups()
        Dim f As maincad = My.Forms.maincad
        Assert.Same(f, f.main_bord.Parent)
        Assert.True(f.main_bord.Width > 0 AndAlso f.main_bord.Height > 0)
        Assert.Equal(f.Panel座標面積.Left, f.main_bord.Left)
        Assert.True(f.main_bord.Right <= f.ClientSize.Width)
        Assert.Same(f, f.sub_bord.Parent)
        Assert.NotNull(f.Timer2.Site)
        Assert.Equal(1000, f.Timer2.Interval)
        Assert.Same(f.GroupBox17, f.Radio地域係数10.Parent)
        Assert.Same(f.Panel設計概要, f.GroupBox17.Parent)
        Assert.Equal(11, f.ShapeContainer1.Shapes.Count)
    End Sub

    ' 建物概要: clicking 精密診断法１ (it takes the focus, as the mouse gives it) and then 一般診断法 shows each method's tabs in order.
    <Fact>
    Public Sub MethodButtonsShowTheirTabsInOrder()
        Dim f As maincad = My.Forms.maincad
        f.Show() : Dialogs.Answering() : FileNew()
        f.TabControl1.SelectedTab = f.TabPage1
        Dim shown = Function(r As RadioButton)
                        r.Focus() : r.PerformClick() : Application.DoEvents()
                        Return f.TabControl1.TabPages.Cast(Of TabPage)().ToArray()
                    End Function
        Assert.Equal({f.TabPage1, f.TabPage2, f.TabPage4, f.TabPage5, f.TabPage7, f.TabPage6, f.TabPage9}, shown(f.Radio精密診断))
        Assert.Equal({f.TabPage1, f.TabPage2, f.TabPage8, f.TabPage3, f.TabPage4, f.TabPage7, f.TabPage6}, shown(f.Radio一般診断))
    End Sub

End Class
