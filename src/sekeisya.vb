''' <summary>
''' 診断者（設計者）の選択。KihonFolder の 設計者一覧.DAT に、一人一行で
''' 郵便、住所１、事務所名１、氏名、電話、事務所登録、資格、住所２、事務所名２をタブ区切りで持つ。
''' </summary>
Public Class sekeisya

    ''' <summary>
    ''' One file number handle, used first for reading the list on load and then for rewriting it on
    ''' save.
    ''' </summary>
    Dim fileNO As Integer
    ''' <summary>
    ''' Holds one nine-field array per designer, in file order, so a list box index maps straight
    ''' back to its entry here.
    ''' </summary>
    Dim Sekkeisya As New List(Of String())

    Private Sub sekeisya_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Centres the dialog horizontally over maincad and places it 100 pixels below its top.
        Me.Left = Int(maincad.Left + (maincad.Width - Me.Width) / 2)
        Me.Top = maincad.Top + 100

        SekeiFormChk = True

        Sekkeisya.Clear()
        If Dir(KihonFolder & "\設計者一覧.DAT") <> "" Then
            fileNO = FreeFile()
            FileOpen(fileNO, KihonFolder & "\設計者一覧.DAT", OpenMode.Input)
            While Not EOF(fileNO)
                Dim s() As String = Split(LineInput(fileNO), vbTab)
                ' Pads short lines to nine fields and cuts longer ones, so the indices 0 to 8 read
                ' on selection always exist. For example, a four-field line gets Nothing in 4 to
                ' 8.
                ReDim Preserve s(8)
                Sekkeisya.Add(s)
            End While
            FileClose(fileNO)
        End If
        List設計者表示()

    End Sub

    Private Sub List設計者表示()
        List設計者.Items.Clear()
        For Each s As String() In Sekkeisya
            ' The office name and the person's name are joined by a full-width space.
            List設計者.Items.Add(s(2) & "　" & s(3))
        Next
    End Sub

    Private Sub Button選択_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button選択.Click, List設計者.DoubleClick

        ' A double-click or press with nothing selected gives -1 and does nothing.
        If List設計者.SelectedIndex < 0 Then Exit Sub

        Dim s() As String = Sekkeisya(List設計者.SelectedIndex)
        maincad.Text設計郵便.Text = s(0)
        maincad.Text設計住所１.Text = s(1)
        maincad.Text設計事名１.Text = s(2)
        maincad.Text設計氏名.Text = s(3)
        maincad.Text設計電話.Text = s(4)
        maincad.Text設計事登録.Text = s(5)
        maincad.Text設計資格.Text = s(6)
        maincad.Text設計住所２.Text = s(7)
        maincad.Text設計事名２.Text = s(8)
        HozonCHK = True

        Me.Close()

    End Sub

    Private Sub Button登録_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登録.Click

        ' The entry is refused only when both fields are blank; either one alone is enough.
        If maincad.Text設計氏名.Text = "" And maincad.Text設計事名１.Text = "" Then
            MessageBox.Show("事務所名または氏名を入力してください。", "注意", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The new entry is appended with no duplicate check.
        Sekkeisya.Add(New String() {maincad.Text設計郵便.Text, maincad.Text設計住所１.Text, maincad.Text設計事名１.Text, _
                                    maincad.Text設計氏名.Text, maincad.Text設計電話.Text, maincad.Text設計事登録.Text, _
                                    maincad.Text設計資格.Text, maincad.Text設計住所２.Text, maincad.Text設計事名２.Text})

        fileNO = FreeFile()
        ' The whole file is rewritten from the list, so the entries loaded earlier are kept.
        FileOpen(fileNO, KihonFolder & "\設計者一覧.DAT", OpenMode.Output)
        For Each s As String() In Sekkeisya
            PrintLine(fileNO, Join(s, vbTab))
        Next
        FileClose(fileNO)

        List設計者表示()

    End Sub

    Private Sub Button閉じる_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button閉じる.Click
        Me.Close()
    End Sub

    Private Sub sekeisya_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Runs however the form closes, and hands control back to the main toolbar and tabs.
        SekeiFormChk = False

        maincad.ToolStrip1.Enabled = True
        maincad.TabControl1.Enabled = True

    End Sub
End Class
