' Event handlers for the kankyo settings form. They restyle the wall-number and display-scale
' radio buttons to mark the chosen one, and copy entered wall heights into the shared CadData
' rows. They also write or remove a file-type association under HKEY_CLASSES_ROOT, tally table
' entries into KanaITIRAN, toggle dependent controls and restore default text. Several handlers
' work on state held elsewhere in the program (CadData, LineCount, the Hyo3Kekka and SetugoSiyo
' tables, HyojiKaisu, KanSaisyoChk). The radio handlers identify the button through its Tag, read
' late-bound from sender, which needs Option Strict Off.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Partial Public Class kankyo
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' One handler serves all twenty wall radios. It first resets every button to Standard and then
    ''' sets Popup on the one whose Tag matches 0 to 19, so exactly one stays highlighted. A Tag
    ''' outside that range leaves all twenty Standard.
    ''' </summary>
    Private Sub Radio耐震改修壁表示番号_CheckedChanged(sender As Object, e As System.EventArgs) Handles Radio壁A.CheckedChanged, Radio壁B.CheckedChanged, Radio壁C.CheckedChanged, Radio壁D.CheckedChanged, Radio壁E.CheckedChanged, Radio壁F.CheckedChanged, Radio壁G.CheckedChanged, Radio壁H.CheckedChanged, Radio壁I.CheckedChanged, Radio壁J.CheckedChanged, Radio壁K.CheckedChanged, Radio壁L.CheckedChanged, Radio壁M.CheckedChanged, Radio壁N.CheckedChanged, Radio壁O.CheckedChanged, Radio壁P.CheckedChanged, Radio壁Q.CheckedChanged, Radio壁R.CheckedChanged, Radio壁S.CheckedChanged, Radio壁T.CheckedChanged
        Radio壁A.FlatStyle = FlatStyle.Standard
        Radio壁B.FlatStyle = FlatStyle.Standard
        Radio壁C.FlatStyle = FlatStyle.Standard
        Radio壁D.FlatStyle = FlatStyle.Standard
        Radio壁E.FlatStyle = FlatStyle.Standard
        Radio壁F.FlatStyle = FlatStyle.Standard
        Radio壁G.FlatStyle = FlatStyle.Standard
        Radio壁H.FlatStyle = FlatStyle.Standard
        Radio壁I.FlatStyle = FlatStyle.Standard
        Radio壁J.FlatStyle = FlatStyle.Standard
        Radio壁K.FlatStyle = FlatStyle.Standard
        Radio壁L.FlatStyle = FlatStyle.Standard
        Radio壁M.FlatStyle = FlatStyle.Standard
        Radio壁N.FlatStyle = FlatStyle.Standard
        Radio壁O.FlatStyle = FlatStyle.Standard
        Radio壁P.FlatStyle = FlatStyle.Standard
        Radio壁Q.FlatStyle = FlatStyle.Standard
        Radio壁R.FlatStyle = FlatStyle.Standard
        Radio壁S.FlatStyle = FlatStyle.Standard
        Radio壁T.FlatStyle = FlatStyle.Standard
        ' For example, a sender with Tag 2 gives Radio壁C the Popup style.
        Select Case sender.tag
            Case 0
                Radio壁A.FlatStyle = FlatStyle.Popup
            Case 1
                Radio壁B.FlatStyle = FlatStyle.Popup
            Case 2
                Radio壁C.FlatStyle = FlatStyle.Popup
            Case 3
                Radio壁D.FlatStyle = FlatStyle.Popup
            Case 4
                Radio壁E.FlatStyle = FlatStyle.Popup
            Case 5
                Radio壁F.FlatStyle = FlatStyle.Popup
            Case 6
                Radio壁G.FlatStyle = FlatStyle.Popup
            Case 7
                Radio壁H.FlatStyle = FlatStyle.Popup
            Case 8
                Radio壁I.FlatStyle = FlatStyle.Popup
            Case 9
                Radio壁J.FlatStyle = FlatStyle.Popup
            Case 10
                Radio壁K.FlatStyle = FlatStyle.Popup
            Case 11
                Radio壁L.FlatStyle = FlatStyle.Popup
            Case 12
                Radio壁M.FlatStyle = FlatStyle.Popup
            Case 13
                Radio壁N.FlatStyle = FlatStyle.Popup
            Case 14
                Radio壁O.FlatStyle = FlatStyle.Popup
            Case 15
                Radio壁P.FlatStyle = FlatStyle.Popup
            Case 16
                Radio壁Q.FlatStyle = FlatStyle.Popup
            Case 17
                Radio壁R.FlatStyle = FlatStyle.Popup
            Case 18
                Radio壁S.FlatStyle = FlatStyle.Popup
            Case 19
                Radio壁T.FlatStyle = FlatStyle.Popup
        End Select
    End Sub

    ''' <summary>
    ''' All three height boxes are validated before the user is asked anything, so a single bad
    ''' value cancels the whole update.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Val reads only the leading number, so "2.5m" gives 2.5 while blank or non-numeric text
        ' gives 0, which is rejected here.
        If Val(Text壁内法１階.Text) < 1 Then
            MessageBox.Show("１階の高さが、１ｍ未満なので変更しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Val(Text壁内法２階.Text) < 1 Then
            MessageBox.Show("２階の高さが、１ｍ未満なので変更しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Val(Text壁内法３階.Text) < 1 Then
            MessageBox.Show("３階の高さが、１ｍ未満なので変更しません。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If MessageBox.Show("記載された耐力壁内法高さで、既入力壁の内容を変更します。" & vbCr & vbCr & "よろしいですか？", "耐力壁内法高さ変更", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' CadData rows are indexed from 1 to LineCount. Only rows whose column 0 equals 4 are
            ' touched. Column 8 (1, 2 or 3) picks which of the three height boxes overwrites
            ' column 32; any other value leaves the row unchanged.
            If LineCount <> 0 Then
                For I As Integer = 1 To LineCount
                    If CadData(I, 0) = 4 Then
                        If CadData(I, 8) = 1 Then
                            CadData(I, 32) = Val(Text壁内法１階.Text)
                        End If
                        If CadData(I, 8) = 2 Then
                            CadData(I, 32) = Val(Text壁内法２階.Text)
                        End If
                        If CadData(I, 8) = 3 Then
                            CadData(I, 32) = Val(Text壁内法３階.Text)
                        End If
                    End If
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Writes a ProgID-style association in HKEY_CLASSES_ROOT. The ".ta5n" extension key's default
    ''' value names the ProgID key, and that key holds the description, the shell\open verb with its
    ''' menu text, the launch command and the default icon.
    ''' </summary>
    Private Sub Button関連付設定_Click(sender As System.Object, e As System.EventArgs) Handles Button関連付設定.Click
        If MessageBox.Show("耐震Check5のファイルに関連付けします。" & vbCr & vbCr & "今後、エクスプローラ等で、ファイルを" & vbCr & "ダブルクリックすることにより、起動します。" & vbCr & vbCr & "よろしいですか？", "確認", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' Any registry error jumps to L0. Writing HKEY_CLASSES_ROOT normally needs elevation,
        ' which is why the L0 message explains running as administrator. Keys written before the
        ' failure are left in place.
        On Error GoTo L0
        Dim FP_KEY As String = ".ta5n"
        ' The executable path and "%1" are each wrapped in quotes, so paths containing spaces are
        ' passed to the program as one argument.
        Dim FP_OPEN As String = """" & Application.ExecutablePath & """ ""%1"""
        ' The ProgID is the product name plus ".0", and it must match FP_KEY2 in the removal
        ' handler or removal would miss these keys.
        Dim FP_KEY2 As String = Application.ProductName & ".0"
        Dim FP_KEY2VALUE As String = "MineLix File"
        Dim FP_KEY3 As String = "open"

        Dim FP_KEY4 As String = "耐震Check5 で開く(&O)"
        Dim ICON_PATH As String = Application.ExecutablePath
        Dim ICON_FRAG As Integer = 0
        Dim fkey As RegistryKey
        Dim ficon As RegistryKey
        Dim skey As RegistryKey
        Dim sshell As RegistryKey
        Dim scommand As RegistryKey

        fkey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(FP_KEY)
        fkey.SetValue("", FP_KEY2)
        fkey.Close()

        skey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(FP_KEY2)
        skey.SetValue("", FP_KEY2VALUE)
        skey.Close()

        sshell = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(FP_KEY2 & "\shell\" & FP_KEY3)
        sshell.SetValue("", FP_KEY4)
        sshell.Close()

        scommand = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(FP_KEY2 & "\shell\" & FP_KEY3 & "\command")
        scommand.SetValue("", FP_OPEN)
        scommand.Close()

        '◆関連付けするファイルのオリジナルアイコンを設定
        ficon = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(FP_KEY2 & "\DefaultIcon")
        ' The "path,0" form tells the shell to use the first icon resource inside the executable.
        ficon.SetValue("", ICON_PATH & "," & ICON_FRAG.ToString)
        ficon.Close()
        MessageBox.Show("耐震Check5のファイルに関連付けしました。" & vbCr, "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' Both association buttons are disabled after success, so a second attempt needs the form
        ' to be reopened.
        Button関連付設定.Enabled = False
        Button関連付解除.Enabled = False
        Exit Sub
L0:
        MessageBox.Show("関連付けの設定を行う場合、" & vbCr & "「管理者として実行」する必要があります。" & vbCr & vbCr & "方法" & vbCr & "１．「耐震Check5」を一旦終了します" & vbCr & "２．「デスクトップのショートカット」または" & vbCr & "　　「すべてのプログラム」から「耐震Check5」を" & vbCr & "　　探して、右クリック" & vbCr & "３．表示されるリストから「プロパティ」を左クリック" & vbCr & "４．表示されたフォームより「互換性」を選択" & vbCr & "５．「管理者としてこのプログラムを実行する」にチェックを" & vbCr & "　　付け、下段の「ＯＫ」をクリックして終了" & vbCr & "６．「デスクトップのショートカット」等から" & vbCr & "　　「耐震Check5」を起動する" & vbCr & "７．「ユーザーアカウント制御」フォームでは、「はい」を" & vbCr & "　　クリックする" & vbCr & "８．起動後、ここの関連付けを実行する" & vbCr & vbCr & "今後、関連付けに関係なければ、" & vbCr & "「管理者として実行」する必要はありませんので、" & vbCr & "上記３番の「プロパティ」４番の「互換性」より「管理者と" & vbCr & "してこのプログラムを実行する」のチェックを外します。" & vbCr & vbCr & "詳細は、操作説明書「環境設定」「DARA・Printer」" & vbCr & "で確認できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    ''' <summary>
    ''' Deletes the extension key and the whole ProgID tree written by the setting handler.
    ''' </summary>
    Private Sub Button関連付解除_Click(sender As System.Object, e As System.EventArgs) Handles Button関連付解除.Click
        Dim FP_KEY As String = ".ta5n"
        Dim FP_KEY2 As String = Application.ProductName & ".0"
        If MessageBox.Show("耐震Check5の関連付けを解除します。" & vbCr & vbCr & "よろしいですか？", "確認", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        ' DeleteSubKeyTree raises an error when the key is absent or access is denied, so either
        ' case lands at L0 and shows the administrator instructions.
        On Error GoTo L0
        Registry.ClassesRoot.DeleteSubKeyTree(FP_KEY)
        Registry.ClassesRoot.DeleteSubKeyTree(FP_KEY2)
        MessageBox.Show("耐震Check5の関連付けを解除しました。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Button関連付設定.Enabled = False
        Button関連付解除.Enabled = False
        Exit Sub
L0:
        MessageBox.Show("関連付けの解除を行う場合、" & vbCr & "「管理者として実行」する必要があります。" & vbCr & vbCr & "方法" & vbCr & "１．「耐震Check5」を一旦終了します" & vbCr & "２．「デスクトップのショートカット」または" & vbCr & "　　「すべてのプログラム」から「耐震Check5」を" & vbCr & "　　探して、右クリック" & vbCr & "３．表示されるリストから「プロパティ」を左クリック" & vbCr & "４．表示されたフォームより「互換性」を選択" & vbCr & "５．「管理者としてこのプログラムを実行する」にチェックを" & vbCr & "　　付け、下段の「ＯＫ」をクリックして終了" & vbCr & "６．「デスクトップのショートカット」等から" & vbCr & "　　「耐震Check5」を起動する" & vbCr & "７．「ユーザーアカウント制御」フォームでは、「はい」を" & vbCr & "　　クリックする" & vbCr & "８．起動後、ここの関連付けを実行する" & vbCr & vbCr & "今後、関連付けに関係なければ、" & vbCr & "「管理者として実行」する必要はありませんので、" & vbCr & "上記３番の「プロパティ」４番の「互換性」より「管理者と" & vbCr & "してこのプログラムを実行する」のチェックを外します。" & vbCr & vbCr & "詳細は、操作説明書「環境設定」「DARA・Printer」" & vbCr & "で確認できます。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    ''' <summary>
    ''' Counts how often each of the eleven names in KanaITIRAN row 0 appears among the result
    ''' cells. Hyo3Kekka1 is counted into row 1 and Hyo3Kekka2 into row 2.
    ''' </summary>
    Private Sub KanamonoKAZU()
        Dim I, X, S As Integer
        Dim KanamonoK, KanamonoK1 As String
        KanamonoK = ""
        KanamonoK1 = ""

        ' Only rows 1 and 2 are cleared; row 0 keeps the names that are matched against.
        For I = 1 To 2
            For S = 0 To 10
                KanaITIRAN(I, S) = 0
            Next
        Next

        ' Table cells are read at (I + 1, S + 1), so the first row and column of each table are
        ' skipped.
        For S = 1 To HyoList2Count

            If HyoList1Count <> 0 Then
                For I = 1 To HyoList1Count
                    ' With the menu item checked, a cell counts only if its SetugoSiyo flag is
                    ' "1". Otherwise the cell is treated as an empty string.
                    If maincad.接合部仕様ToolStripMenuItem.Checked Then
                        If SetugoSiyo1(I + 1, S + 1) = "1" Then
                            KanamonoK = Hyo3Kekka1(I + 1, S + 1)
                        Else
                            KanamonoK = ""
                        End If
                    Else
                        KanamonoK = Hyo3Kekka1(I + 1, S + 1)
                    End If

                    KanamonoK1 = KanamonoK


                    ' A leading "*" is stripped before matching. For example, "*A" is counted as
                    ' "A", adding 1 to KanaITIRAN(1, X) where KanaITIRAN(0, X) is "A".
                    If VB.Left(KanamonoK1, 1) = "*" Then
                        KanamonoK1 = Mid(KanamonoK1, 2)
                    End If

                    ' Every column is compared without an early exit, so a name repeated in row 0
                    ' is counted in each matching column.
                    For X = 0 To 10
                        If KanamonoK1 = KanaITIRAN(0, X) Then
                            KanaITIRAN(1, X) = KanaITIRAN(1, X) + 1
                        End If
                    Next

                    If maincad.接合部仕様ToolStripMenuItem.Checked Then
                        If SetugoSiyo2(I + 1, S + 1) = "1" Then
                            KanamonoK = Hyo3Kekka2(I + 1, S + 1)
                        Else
                            KanamonoK = ""
                        End If
                    Else
                        KanamonoK = Hyo3Kekka2(I + 1, S + 1)
                    End If

                    KanamonoK1 = KanamonoK

                    If VB.Left(KanamonoK1, 1) = "*" Then
                        KanamonoK1 = Mid(KanamonoK1, 2)
                    End If

                    For X = 0 To 10
                        If KanamonoK1 = KanaITIRAN(0, X) Then
                            KanaITIRAN(2, X) = KanaITIRAN(2, X) + 1
                        End If
                    Next

                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Checking this box also unchecks Check保存方法変更, which fires that box's own handler before the
    ''' rest of this branch runs.
    ''' </summary>
    Private Sub Check保存方式変更_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check保存方式変更.CheckedChanged
        If Check保存方式変更.Checked = True Then
            Check保存方法変更.Enabled = False
            Check保存方法変更.Checked = False

            Label23.Enabled = False
        Else
            Check保存方法変更.Enabled = True
            Label23.Enabled = False
        End If
    End Sub

    Private Sub Check保存方法変更_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Check保存方法変更.CheckedChanged
        If Check保存方法変更.Checked = True Then
            Label23.Enabled = True
        Else
            Label23.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Tags 1 to 5 identify the five display radios. The background is reset for all of them and
    ''' then tinted light cyan only for the sender's Tag, so the highlight follows whichever radio
    ''' raised the event last.
    ''' </summary>
    Private Sub Radio表示_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio表示1.CheckedChanged, Radio表示2.CheckedChanged, Radio表示3.CheckedChanged, Radio表示4.CheckedChanged, Radio表示5.CheckedChanged

        Radio表示1.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio表示2.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio表示3.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio表示4.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
        Radio表示5.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)

        Select Case sender.tag
            Case 1
                Radio表示1.BackColor = Drawing.Color.FromArgb(192, 255, 255)
            Case 2
                Radio表示2.BackColor = Drawing.Color.FromArgb(192, 255, 255)
            Case 3
                Radio表示3.BackColor = Drawing.Color.FromArgb(192, 255, 255)
            Case 4
                Radio表示4.BackColor = Drawing.Color.FromArgb(192, 255, 255)
            Case 5
                Radio表示5.BackColor = Drawing.Color.FromArgb(192, 255, 255)
        End Select

        ' The highlight is still updated when KanSaisyoChk is set or the first option is checked;
        ' only the scaling notice is skipped.
        If KanSaisyoChk Then Exit Sub
        If Radio表示1.Checked Then Exit Sub
        ' Changing a radio selection raises CheckedChanged on both the old and the new button.
        ' HyojiKaisu is set to 1 when the notice shows and reset to 0 on the next qualifying
        ' event, so of two consecutive events only one shows it.
        If (HyojiKaisu = 0 And sender.tag > 1) Then
            MessageBox.Show("Windows10で画面表示を、" & vbCr & "125%以上に設定している場合、有効です。" & vbCr & vbCr & "必ず、Windows画面、右クリック、「ディスプレイ設定」" & vbCr & "「テキスト、アプリ、その他の項目のサイズを変更する」" & vbCr & "に表示されている拡大率と、同じ数値を選択しましょう。", "情報", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            HyojiKaisu = 1
        Else
            HyojiKaisu = 0
        End If
    End Sub

    ''' <summary>
    ''' Both radios share this handler. The first option enables Label28 and Check壁倍率３位; any other
    ''' state enables Label29 and Group壁仕様算定 instead.
    ''' </summary>
    Private Sub Radio壁倍率変換_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radio壁倍率変換１.CheckedChanged, Radio壁倍率変換２.CheckedChanged
        If Radio壁倍率変換１.Checked = True Then
            Label28.Enabled = True
            Check壁倍率３位.Enabled = True
            Label29.Enabled = False
            Group壁仕様算定.Enabled = False
        Else
            Label28.Enabled = False
            Check壁倍率３位.Enabled = False
            Label29.Enabled = True
            Group壁仕様算定.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Unlike the other confirmations, Yes is the default button here. Confirming overwrites all
    ''' eleven fields, and the eleventh is cleared.
    ''' </summary>
    Private Sub Button金物等Def_Click(sender As System.Object, e As System.EventArgs) Handles Button金物等Def.Click

        If MessageBox.Show("デフォルトの金物仕様に戻します。" & vbCr & vbCr & "よろしいですか？", "確認", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Text仕様１金物１.Text = "短ほぞ差し、かすがい打"
            Text仕様１金物２.Text = "長ほぞ差し込み栓打、Ｌ字形かど金物くぎCN65×5本"
            Text仕様１金物３.Text = "T字形かど金物くぎCN65×5本、山形プレート金物くぎCN90×8本"
            Text仕様１金物４.Text = "羽子板ボルトφ12mm、短冊金物"
            Text仕様１金物５.Text = "羽子板ボルトφ12mmに長さ50mm径4.5mmのスクリュー釘"
            Text仕様１金物６.Text = "10kN用引き寄せ金物"
            Text仕様１金物７.Text = "15kN用引き寄せ金物"
            Text仕様１金物８.Text = "20kN用引き寄せ金物"
            Text仕様１金物９.Text = "25kN用引き寄せ金物"
            Text仕様１金物１０.Text = "15kN用引き寄せ金物×2枚"
            Text仕様１金物１１.Text = ""
        End If
    End Sub

End Class
