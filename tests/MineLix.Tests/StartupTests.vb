Imports System.IO
Imports System.Reflection

Public Class StartupTests

    ' maincad's own Load with no settings file and no key: the data folder and the default settings,
    ' the trial edition in バージョン情報; then 環境設定 shows the settings, two changed there come
    ' back after a restart, and the second start (request key now stored) is still the trial.
    <Fact>
    Public Sub StartSettingsAndTrialSurviveRestart()
        Dialogs.Answering()
        My.Forms.maincad = Nothing
        Dim folder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\MineLix"
        If File.Exists(folder & "\耐震環境設定.dat") Then File.Delete(folder & "\耐震環境設定.dat")
        File.Delete(Path.GetTempPath() & "Ta5KidoPCdai.DAT")
        If GetSetting("MineLix", "Settei", "Ktsc01") <> "" Then DeleteSetting("MineLix", "Settei")
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(abkTaPw, False)

        Dim f As maincad = Start()
        Assert.True(Directory.Exists(folder))
        Assert.Equal("860", KankyoSettei(2))
        Assert.Equal(1, PTypeChk)
        Assert.NotEqual("", GetSetting("MineLix", "Settei", "Ktsc01"))
        My.Forms.Versionaa.Show()
        Assert.Equal("体 験 版", My.Forms.Versionaa.Label仕様２.Text)
        My.Forms.Versionaa.Close()

        Dim k = OpenSettings()
        Assert.Equal(JidoHozonChk, k.Check自動保存.Checked)
        Assert.False(k.Checkプリンター設定.Checked)
        k.Checkプリンター設定.Checked = True
        k.Check保存方式変更.Checked = True
        Events.Raise(k.Button設定, "Click", EventArgs.Empty)
        Assert.False(KankyoFormChk)
        Assert.True(File.Exists(folder & "\耐震環境設定.dat"))

        f.Close()
        PrinetSetteiChk = False
        FozonHenkoChk2 = False
        PTypeChk = 0
        f = Start()
        Assert.True(PrinetSetteiChk)
        Assert.True(FozonHenkoChk2)
        Assert.Equal(1, PTypeChk)
        Assert.True(OpenSettings().Checkプリンター設定.Checked)
        My.Forms.kankyo.Close()
        File.Delete(folder & "\耐震環境設定.dat")
    End Sub

    Private Shared Function Start() As maincad
        Dim f As maincad = My.Forms.maincad
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Function OpenSettings() As kankyo
        KankyoChk = True
        My.Forms.kankyo.Show()
        Application.DoEvents()
        Return My.Forms.kankyo
    End Function

End Class

' Answers every message box that opens with Yes (an OK box closes the same way), or with No when its
' text holds Refusing, and keeps their captions and texts, so the program's own confirmations can be
' passed in tests. A file dialog gets the next of Files typed into its name box and its Open/Save
' button pressed, or is closed (its caller sees no OK) when Files is empty. A stray message that
' Mono delivers to a form already disposed is let go; any other error in the message loop is kept in
' Errors and printed.
Friend Module Dialogs
    Friend Captions As New List(Of String)
    Friend Messages As New List(Of String)
    Friend Refusing As String
    Friend Files As New Queue(Of String)
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Friend Errors As New List(Of Exception)
    Private Guarded As Boolean

    Friend Sub Answering()
        If Not Guarded Then AddHandler Application.ThreadException, AddressOf LoopError : Guarded = True
        Ticker.Start()
    End Sub

    Private Sub LoopError(sender As Object, e as Threading.ThreadExceptionEventArgs)
        If TypeOf e.Exception Is ObjectDisposedException Then Exit Sub
        Errors.Add(e.Exception)
        Console.WriteLine(e.Exception)
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each m As Form In Application.OpenForms.Cast(Of Form)().ToList()
            Dim f = BindingFlags.NonPublic Or BindingFlags.Instance
            If m.GetType().Name = "MessageBoxForm" AndAlso m.Visible Then
                Dim text As String = m.GetType().GetField("msgbox_text", f).GetValue(m)
                Captions.Add(m.Text)
                Messages.Add(text)
                m.DialogResult = If(Refusing <> "" AndAlso text.Contains(Refusing), DialogResult.No, DialogResult.Yes)
            ElseIf m.GetType().Name = "DialogForm" AndAlso m.Visible AndAlso Files.Count > 0 Then
                Dim d = m.GetType().GetField("owner", f).GetValue(m)
                DirectCast(GetType(FileDialog).GetField("fileNameComboBox", f).GetValue(d), Control).Text = Files.Dequeue()
                m.BeginInvoke(New MethodInvoker(AddressOf DirectCast(GetType(FileDialog).GetField("openSaveButton", f).GetValue(d), Button).PerformClick))
            ElseIf m.GetType().Name = "DialogForm" AndAlso m.Visible Then
                Captions.Add(m.Text)
                m.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub
End Module
