Imports System.IO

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

' Answers every message box that opens with Yes (an OK box closes the same way), closes a file
' dialog the same way (its caller sees no OK) and keeps their captions, so the program's own
' confirmations can be passed in tests.
Friend Module Dialogs
    Friend Captions As New List(Of String)
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Friend Sub Answering()
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each m As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If (m.GetType().Name = "MessageBoxForm" OrElse m.GetType().Name = "DialogForm") AndAlso m.Visible Then
                Captions.Add(m.Text)
                m.DialogResult = DialogResult.Yes
            End If
        Next
    End Sub
End Module
