Imports System.Reflection
Imports System.Drawing.Printing

Public Class PrintTests

    <Fact>
    Public Sub Explore()
        Dim f = CalcTests.Jiku()
        f.ToolStrip概要.PerformClick()
        f.印刷ToolStripMenuItem.PerformClick()
        Dim p As insatu = My.Forms.insatu
        IO.File.WriteAllText("/tmp/prt/pages/state.txt", "visible " & p.Visible & " printer " & p.Comboプリンター.Text & " items " & p.Comboプリンター.Items.Count & " caps " & String.Join("|", Dialogs.Captions))
        Preview.Start()
        AddHandler AppDomain.CurrentDomain.FirstChanceException, Sub(o, ex) IO.File.AppendAllText("/tmp/prt/pages/ex.txt", ex.Exception.ToString() & vbLf & "----" & vbLf)
        p.Buttonプレビュー.PerformClick()
        Dim i = 0
        For Each im In Preview.Pages
            i += 1 : im.Save("/tmp/prt/pages/p" & i & ".png")
        Next
        IO.File.AppendAllText("/tmp/prt/pages/state.txt", vbLf & "pages " & i & " caps " & String.Join("|", Dialogs.Captions))
    End Sub
End Class

Friend Module Preview
    Friend Pages As New List(Of Image)
    Private WithEvents Ticker As New Timer With {.Interval = 5}
    Friend Sub Start()
        Pages.Clear() : Ticker.Start()
    End Sub
    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each m As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If m.GetType().Name = "MessageBoxForm" AndAlso m.Visible Then
                IO.File.AppendAllText("/tmp/prt/pages/msg.txt", m.Text & ": " & CStr(m.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m)) & vbLf)
            End If
        Next
        For Each d In Application.OpenForms.OfType(Of PrintPreviewDialog)().Where(Function(x) x.Visible).ToList()
            Dim infos = TryCast(GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d.PrintPreviewControl), PreviewPageInfo())
            If infos IsNot Nothing Then
                Pages.AddRange(infos.Select(Function(x) CType(x.Image.Clone(), Image)))
                d.Close()
            End If
        Next
    End Sub
End Module
