' Handles the terrain, foundation, precise-findings, roof-type and other-strength options on the
' maincad form, mostly by repainting radio buttons and enabling or clearing their dependent
' inputs. The foundation radio buttons only stage a class number in KisoBunRui. Button基礎仕様変換 then
' writes that number into column 23 of matching CadData rows and runs the recalculation chain
' under SaiKeisanCHK. It also records the applied class in KisoSiyoHenkoChk, which the next
' conversion's No option matches against. KisoBunRui must therefore be set by a radio change
' before the button applies it. The other-strength handler sets HozonCHK and SonotaTrykChk, and
' reads Kaidate to decide how many floors of 無開口 inputs to enable.
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 地形設定の処理
    ''' </summary>
    Private Sub Radio地形_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio地形がけ３.CheckedChanged, Radio地形がけ２.CheckedChanged, Radio地形がけ１.CheckedChanged, Radio地形平坦.CheckedChanged

        ' The four terrain buttons share this handler, so it runs for both the button being
        ' unchecked and the one being checked. Each branch repaints all four buttons from their
        ' current Checked states, so repeated runs end in the same display. With no button
        ' checked, no branch matches and colours and marks stay as they were.
        If Radio地形平坦.Checked = True Then

            ' The checked button gets the light cyan highlight (192, 255, 255) and the others go
            ' back to the system Control colour. The "○" text set below is a second cue shown
            ' alongside the colour.
            Radio地形平坦.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio地形がけ１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio地形がけ２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio地形がけ３.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)

            Radio地形平坦.Text = "○"
            Radio地形がけ１.Text = ""
            Radio地形がけ２.Text = ""
            Radio地形がけ３.Text = ""

        ElseIf Radio地形がけ１.Checked = True Then

            Radio地形平坦.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio地形がけ１.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio地形がけ２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio地形がけ３.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)

            Radio地形平坦.Text = ""
            Radio地形がけ１.Text = "○"
            Radio地形がけ２.Text = ""
            Radio地形がけ３.Text = ""

        ElseIf Radio地形がけ２.Checked = True Then

            Radio地形平坦.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio地形がけ１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio地形がけ２.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio地形がけ３.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)

            Radio地形平坦.Text = ""
            Radio地形がけ１.Text = ""
            Radio地形がけ２.Text = "○"
            Radio地形がけ３.Text = ""

        ElseIf Radio地形がけ３.Checked = True Then

            Radio地形平坦.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio地形がけ１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio地形がけ２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio地形がけ３.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))

            Radio地形平坦.Text = ""
            Radio地形がけ１.Text = ""
            Radio地形がけ２.Text = ""
            Radio地形がけ３.Text = "○"

        End If

    End Sub

    ''' <summary>
    ''' 基礎種別の処理
    ''' </summary>
    Private Sub Radio基礎_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio基礎その他.CheckedChanged, Radio基礎玉石２.CheckedChanged, Radio基礎玉石１.CheckedChanged, Radio基礎無筋２.CheckedChanged, Radio基礎無筋１.CheckedChanged, Radio基礎鉄筋２.CheckedChanged, Radio基礎鉄筋１.CheckedChanged

        ' The seven foundation buttons use the same repaint-everything pattern, and each branch
        ' also sets KisoBunRui and the Roman-numeral label. 鉄筋１ gives 1. 鉄筋２, 無筋１ and 玉石１ give 2.
        ' 無筋２, 玉石２ and その他 give 3. No CadData row changes here; walls change only when
        ' Button基礎仕様変換 is pressed. With no button checked, KisoBunRui keeps its previous value.
        If Radio基礎鉄筋１.Checked = True Then

            Radio基礎鉄筋１.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio基礎鉄筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎その他.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)

            Radio基礎鉄筋１.Text = "○"
            Radio基礎鉄筋２.Text = ""
            Radio基礎無筋１.Text = ""
            Radio基礎無筋２.Text = ""
            Radio基礎玉石１.Text = ""
            Radio基礎玉石２.Text = ""
            Radio基礎その他.Text = ""


            'ラジオボタンから「基礎Ⅰ」ができているときの処理とする
            KisoBunRui = 1
            'コントロールの表示
            Label基礎仕様.Text = "基礎" & " Ⅰ"
        ElseIf Radio基礎鉄筋２.Checked = True Then

            Radio基礎鉄筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎鉄筋２.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio基礎無筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎その他.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)

            Radio基礎鉄筋１.Text = ""
            Radio基礎鉄筋２.Text = "○"
            Radio基礎無筋１.Text = ""
            Radio基礎無筋２.Text = ""
            Radio基礎玉石１.Text = ""
            Radio基礎玉石２.Text = ""
            Radio基礎その他.Text = ""
            'ラジオボタンから「基礎Ⅱ」ができているときの処理とする
            KisoBunRui = 2
            'コントロールの表示
            Label基礎仕様.Text = "基礎" & " Ⅱ"
        ElseIf Radio基礎無筋１.Checked = True Then

            Radio基礎鉄筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎鉄筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋１.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio基礎無筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎その他.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)

            Radio基礎鉄筋１.Text = ""
            Radio基礎鉄筋２.Text = ""
            Radio基礎無筋１.Text = "○"
            Radio基礎無筋２.Text = ""
            Radio基礎玉石１.Text = ""
            Radio基礎玉石２.Text = ""
            Radio基礎その他.Text = ""
            'ラジオボタンから「基礎Ⅱ」ができているときの処理とする
            KisoBunRui = 2
            'コントロールの表示
            Label基礎仕様.Text = "基礎" & " Ⅱ"
        ElseIf Radio基礎無筋２.Checked = True Then

            Radio基礎鉄筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎鉄筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋２.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio基礎玉石１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎その他.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)

            Radio基礎鉄筋１.Text = ""
            Radio基礎鉄筋２.Text = ""
            Radio基礎無筋１.Text = ""
            Radio基礎無筋２.Text = "○"
            Radio基礎玉石１.Text = ""
            Radio基礎玉石２.Text = ""
            Radio基礎その他.Text = ""
            'ラジオボタンから「基礎Ⅲ」ができているときの処理とする
            KisoBunRui = 3
            'コントロールの表示
            Label基礎仕様.Text = "基礎" & " Ⅲ"
        ElseIf Radio基礎玉石１.Checked = True Then

            Radio基礎鉄筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎鉄筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石１.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio基礎玉石２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎その他.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)

            Radio基礎鉄筋１.Text = ""
            Radio基礎鉄筋２.Text = ""
            Radio基礎無筋１.Text = ""
            Radio基礎無筋２.Text = ""
            Radio基礎玉石１.Text = "○"
            Radio基礎玉石２.Text = ""
            Radio基礎その他.Text = ""
            'ラジオボタンから「基礎Ⅱ」ができているときの処理とする
            KisoBunRui = 2
            'コントロールの表示
            Label基礎仕様.Text = "基礎" & " Ⅱ"
        ElseIf Radio基礎玉石２.Checked = True Then

            Radio基礎鉄筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎鉄筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石２.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radio基礎その他.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)

            Radio基礎鉄筋１.Text = ""
            Radio基礎鉄筋２.Text = ""
            Radio基礎無筋１.Text = ""
            Radio基礎無筋２.Text = ""
            Radio基礎玉石１.Text = ""
            Radio基礎玉石２.Text = "○"
            Radio基礎その他.Text = ""
            'ラジオボタンから「基礎Ⅲ」ができているときの処理とする
            KisoBunRui = 3
            'コントロールの表示
            Label基礎仕様.Text = "基礎" & " Ⅲ"
        ElseIf Radio基礎その他.Checked = True Then

            Radio基礎鉄筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎鉄筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎無筋２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石１.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎玉石２.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radio基礎その他.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))

            Radio基礎鉄筋１.Text = ""
            Radio基礎鉄筋２.Text = ""
            Radio基礎無筋１.Text = ""
            Radio基礎無筋２.Text = ""
            Radio基礎玉石１.Text = ""
            Radio基礎玉石２.Text = ""
            Radio基礎その他.Text = "○"
            'ラジオボタンから「基礎Ⅲ」ができているときの処理とする
            KisoBunRui = 3
            'コントロールの表示
            Label基礎仕様.Text = "基礎" & " Ⅲ"
        End If

    End Sub

    ''' <summary>
    ''' 基礎仕様変換ボタン
    ''' </summary>
    Private Sub Button基礎仕様変換_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button基礎仕様変換.Click

        ' With LineCount below 1 the dialog, row updates and recalculation are all skipped. The
        ' final KisoSiyoHenkoChk = KisoBunRui still runs on every press, including Cancel. So
        ' after a Cancel, the next No matches rows holding the newly selected class rather than
        ' the class applied before.
        If LineCount >= 1 Then
            Dim i As Integer
            ' Button3 (Cancel) is the default button, so pressing Enter leaves every wall
            ' unchanged. The result is kept as an Integer and compared with DialogResult values
            ' below.
            Dim RET As Integer = MessageBox.Show("次の作業を選択してください。" & vbCr & "" & vbCr & "「はい」　：全ての耐力壁の基礎仕様を、選択値に変更します。" & vbCr & "" & vbCr & "「いいえ」：今まで選択されていた仕様と同じ仕様の壁だけを、" & vbCr & "　　　　　　　選択値に変更します。" & vbCr & "" & vbCr & "「キャンセル」：壁の基礎仕様を、変更しません。", "TitleText", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)

            Select Case RET
                Case System.Windows.Forms.DialogResult.Yes
                    'ウェイトカーソル
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    ' Rows run from 1 to LineCount, so row 0 of CadData is never read or changed.
                    ' Yes overwrites column 23 in every row whose column 0 is 4 or 201 and whose
                    ' column 8 is 1, whatever class it held before.
                    For i = 1 To LineCount Step 1
                        If CadData(i, 0) = 4 And CadData(i, 8) = 1 Then
                            CadData(i, 23) = KisoBunRui
                        End If
                        If CadData(i, 0) = 201 And CadData(i, 8) = 1 Then
                            CadData(i, 23) = KisoBunRui
                        End If
                    Next

                ' No applies the same row filter but also requires column 23 to equal
                ' KisoSiyoHenkoChk, the value this method stored on its last run. Example:
                ' KisoSiyoHenkoChk = 1 and 無筋２ is selected (KisoBunRui = 3). Rows holding 1 become
                ' 3, while rows holding 2 or 3 keep their value.
                Case System.Windows.Forms.DialogResult.No
                    'ウェイトカーソル
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    For i = 1 To LineCount Step 1
                        If CadData(i, 0) = 4 And CadData(i, 23) = KisoSiyoHenkoChk And CadData(i, 8) = 1 Then
                            CadData(i, 23) = KisoBunRui
                        End If
                        If CadData(i, 0) = 201 And CadData(i, 23) = KisoSiyoHenkoChk And CadData(i, 8) = 1 Then
                            CadData(i, 23) = KisoBunRui
                        End If
                    Next
            End Select

            ' Only Yes or No modified rows, so only they trigger recalculation. SaiKeisanCHK is
            ' True just for the duration of GaiyoSettei2, DataSeiri, YukaMensekiSantei and
            ' KabeRyoSantei, which run in this order. The wait cursor set in the Select branches
            ' is restored only here, and Cancel never set it.
            If RET = System.Windows.Forms.DialogResult.Yes Or RET = System.Windows.Forms.DialogResult.No Then
                '再計算フラグを立てて再計算する
                SaiKeisanCHK = True

                GaiyoSettei2()
                DataSeiri()
                YukaMensekiSantei()
                KabeRyoSantei()

                SaiKeisanCHK = False

                'ウェイトカーソルを元に戻す
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If

        End If

        '■基礎仕様変換チェック■

        KisoSiyoHenkoChk = KisoBunRui

    End Sub

    ''' <summary>
    ''' 精密地盤所見
    ''' </summary>
    Private Sub Check精密地盤_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check精密地盤７.CheckedChanged

        ' Unchecking clears the findings text before disabling the box, so anything typed is
        ' discarded rather than kept hidden. Checking again only re-enables the box, which comes
        ' back empty.
        If Check精密地盤７.Checked = True Then
            Text精密地盤所見.Enabled = True
        Else
            Text精密地盤所見.Text = ""
            Text精密地盤所見.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 精密構面所見
    ''' </summary>
    Private Sub Check精密構面１_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check精密構面６.CheckedChanged

        ' The handler is bound only to Check精密構面６, so only that checkbox controls Text精密構面所見. As
        ' with the ground findings, unchecking also empties the text.
        If Check精密構面６.Checked = True Then
            Text精密構面所見.Enabled = True
        Else
            Text精密構面所見.Text = ""
            Text精密構面所見.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 精密横架材所見
    ''' </summary>
    Private Sub Check精密横架材１_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check精密横架材４.CheckedChanged

        ' Check精密横架材４ alone drives Text精密横架材所見, with the same clear-then-disable order when it is
        ' unchecked.
        If Check精密横架材４.Checked = True Then
            Text精密横架材所見.Enabled = True
        Else
            Text精密横架材所見.Text = ""
            Text精密横架材所見.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 屋根の種別
    ''' </summary>
    Private Sub Radio屋根落下瓦_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio屋根落下金属.CheckedChanged, Radio屋根落下瓦.CheckedChanged, Radio屋根落下該当無.CheckedChanged
        ' Tile roofing makes the five ridge-tile and flat-tile checkboxes editable but does not
        ' tick any of them.
        If Radio屋根落下瓦.Checked = True Then
            Check屋根落下棟瓦１.Enabled = True
            Check屋根落下棟瓦２.Enabled = True
            Check屋根落下平瓦１.Enabled = True
            Check屋根落下平瓦２.Enabled = True
            Check屋根落下平瓦３.Enabled = True
        ElseIf Radio屋根落下金属.Checked = True Or Radio屋根落下該当無.Checked = True Then
            Check屋根落下棟瓦１.Enabled = False
            Check屋根落下棟瓦２.Enabled = False
            Check屋根落下平瓦１.Enabled = False
            Check屋根落下平瓦２.Enabled = False
            Check屋根落下平瓦３.Enabled = False
            Check屋根落下棟瓦１.Checked = False
            Check屋根落下棟瓦２.Checked = False
            Check屋根落下平瓦１.Checked = False
            Check屋根落下平瓦２.Checked = False
            Check屋根落下平瓦３.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' 精密部位１(所見)
    ''' </summary>
    Private Sub Check精密部位１_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check精密部位１.CheckedChanged

        ' Each 精密部位 checkbox from 1 to 6 has its own handler tied to the Text精密部位所見 box with the
        ' same number. Unchecking empties that box and then disables it.
        If Check精密部位１.Checked = True Then
            Text精密部位所見１.Enabled = True
        Else
            Text精密部位所見１.Text = ""
            Text精密部位所見１.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 精密部位２(所見)
    ''' </summary>
    Private Sub Check精密部位２_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check精密部位２.CheckedChanged

        ' Works exactly like part 1, but for checkbox 2 and its findings box.
        If Check精密部位２.Checked = True Then
            Text精密部位所見２.Enabled = True
        Else
            Text精密部位所見２.Text = ""
            Text精密部位所見２.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 精密部位３(所見)
    ''' </summary>
    Private Sub Check精密部位３_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check精密部位３.CheckedChanged

        ' Checkbox 3 governs only Text精密部位所見３; the other part boxes are untouched.
        If Check精密部位３.Checked = True Then
            Text精密部位所見３.Enabled = True
        Else
            Text精密部位所見３.Text = ""
            Text精密部位所見３.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 精密部位４(所見)
    ''' </summary>
    Private Sub Check精密部位４_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check精密部位４.CheckedChanged

        ' Checkbox 4 governs only Text精密部位所見４.
        If Check精密部位４.Checked = True Then
            Text精密部位所見４.Enabled = True
        Else
            Text精密部位所見４.Text = ""
            Text精密部位所見４.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 精密部位５(所見)
    ''' </summary>
    Private Sub Check精密部位５_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check精密部位５.CheckedChanged

        ' Checkbox 5 governs only Text精密部位所見５.
        If Check精密部位５.Checked = True Then
            Text精密部位所見５.Enabled = True
        Else
            Text精密部位所見５.Text = ""
            Text精密部位所見５.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 精密部位６(所見)
    ''' </summary>
    Private Sub Check精密部位６_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check精密部位６.CheckedChanged

        ' Checkbox 6 governs only Text精密部位所見６.
        If Check精密部位６.Checked = True Then
            Text精密部位所見６.Enabled = True
        Else
            Text精密部位所見６.Text = ""
            Text精密部位所見６.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' 精密ボタンのイベント
    ''' </summary>
    Private Sub Button精密独立柱算定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button精密独立柱算定.Click
        ' All the work is delegated to KakubuKento3CHK; this handler adds no checks or state of
        ' its own.
        KakubuKento3CHK()
    End Sub

    ''' <summary>
    ''' 軸組図記入ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button報告書記入_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ファイルToolStripMenuItem.Enabled = False
        読込履歴ToolStripMenuItem.Enabled = False
        編集ToolStripMenuItem.Enabled = False
        表示ToolStripMenuItem.Enabled = False
        表示２ToolStripMenuItem.Enabled = False
        印刷ToolStripMenuItem.Enabled = False
        環境設定ToolStripMenuItem.Enabled = False
        ヘルプToolStripMenuItem.Enabled = False

        ' The menus above and the controls below are disabled in sequence. The DoEvents call
        ' between them lets pending window messages, such as repaints of the greyed group boxes,
        ' run before the remaining controls are disabled.
        GroupBox1.Enabled = False
        GroupBox2.Enabled = False
        Application.DoEvents()
        Panel入力状態.Enabled = False
        ToolStrip1.Enabled = False
        TabControl1.Enabled = False

        ' Sankozu is set and TyokuNyuryokuYukaMenseki runs before SankozuSansyo.Show, so both are
        ' already in place when the form opens.
        Sankozu = 2 '軸組図の参照フォームの起動フラグをON 

        TyokuNyuryokuYukaMenseki()

        ' Show is modeless and returns at once. Nothing in this method re-enables the menus,
        ' groups, panel, tool strip or tabs disabled above.
        SankozuSansyo.Show()
    End Sub

    ''' <summary>
    ''' その他の算出仕様（壁率と強さ等級の算定）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Radioその他耐力算定_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radioその他耐力算定1.CheckedChanged, Radioその他耐力算定2.CheckedChanged

        ' HozonCHK is set on every change, before any branch, including the event raised for the
        ' button that is being unchecked.
        HozonCHK = True

        ' Option 1 sets SonotaTrykChk to True and empties every 無開口 length box and αw label for
        ' all three floors. It also disables those boxes and the αw checkboxes, so no earlier
        ' entries carry over.
        If Radioその他耐力算定1.Checked = True Then

            Radioその他耐力算定1.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Radioその他耐力算定2.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)

            SonotaTrykChk = True

            '無開口壁量
            Group無開口壁率.Enabled = False
            Label267.Enabled = False
            Label268.Enabled = False
            Label269.Enabled = False
            Text無開建長X1.Text = ""
            Text無開建長X2.Text = ""
            Text無開建長X3.Text = ""
            Text無開壁長X1.Text = ""
            Text無開壁長X2.Text = ""
            Text無開壁長X3.Text = ""
            Labelαwx1.Text = ""
            Labelαwx2.Text = ""
            Labelαwx3.Text = ""
            Text無開建長Y1.Text = ""
            Text無開建長Y2.Text = ""
            Text無開建長Y3.Text = ""
            Text無開壁長Y1.Text = ""
            Text無開壁長Y2.Text = ""
            Text無開壁長Y3.Text = ""
            Labelαwy1.Text = ""
            Labelαwy2.Text = ""
            Labelαwy3.Text = ""

            Text無開建長X1.Enabled = False
            Text無開建長X2.Enabled = False
            Text無開建長X3.Enabled = False
            Text無開壁長X1.Enabled = False
            Text無開壁長X2.Enabled = False
            Text無開壁長X3.Enabled = False
            Text無開建長Y1.Enabled = False
            Text無開建長Y2.Enabled = False
            Text無開建長Y3.Enabled = False
            Text無開壁長Y1.Enabled = False
            Text無開壁長Y2.Enabled = False
            Text無開壁長Y3.Enabled = False
            Checkαwx1.Enabled = False
            Checkαwx2.Enabled = False
            Checkαwx3.Enabled = False
            Checkαwy1.Enabled = False
            Checkαwy2.Enabled = False
            Checkαwy3.Enabled = False

        ElseIf Radioその他耐力算定2.Checked = True Then

            Radioその他耐力算定1.BackColor = Drawing.Color.FromKnownColor(Drawing.KnownColor.Control)
            Radioその他耐力算定2.BackColor = Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))

            ' Option 2 re-enables the group and its three labels but restores none of the values
            ' option 1 cleared. The individual inputs become editable only per floor below.
            SonotaTrykChk = False
            '無開口壁量
            Group無開口壁率.Enabled = True
            Label267.Enabled = True
            Label268.Enabled = True
            Label269.Enabled = True

            '変数"Kaidate"は平屋の場合は0,2階建の1Fは1,3階建の1,2Fは2が入る

            If Kaidate = 0 Then '平屋
                ' Kaidate 0 enables the floor-1 X and Y inputs and αw checkboxes. Kaidate 1 adds
                ' floor 2, and Kaidate 2 adds floor 3. Inputs for higher floors keep whatever
                ' Enabled state they already had, which is disabled after option 1 has run. A
                ' Kaidate outside 0 to 2 enables only the group and labels.
                Text無開建長X1.Enabled = True
                Text無開建長Y1.Enabled = True
                Text無開壁長X1.Enabled = True
                Text無開壁長Y1.Enabled = True
                Checkαwx1.Enabled = True
                Checkαwy1.Enabled = True

            ElseIf Kaidate = 1 Then '2階建
                Text無開建長X1.Enabled = True
                Text無開建長Y1.Enabled = True
                Text無開壁長X1.Enabled = True
                Text無開壁長Y1.Enabled = True
                Checkαwx1.Enabled = True
                Checkαwy1.Enabled = True
                Text無開建長X2.Enabled = True
                Text無開建長Y2.Enabled = True
                Text無開壁長X2.Enabled = True
                Text無開壁長Y2.Enabled = True
                Checkαwx2.Enabled = True
                Checkαwy2.Enabled = True

            ElseIf Kaidate = 2 Then '3階建
                Text無開建長X1.Enabled = True
                Text無開建長Y1.Enabled = True
                Text無開壁長X1.Enabled = True
                Text無開壁長Y1.Enabled = True
                Checkαwx1.Enabled = True
                Checkαwy1.Enabled = True
                Text無開建長X2.Enabled = True
                Text無開建長Y2.Enabled = True
                Text無開壁長X2.Enabled = True
                Text無開壁長Y2.Enabled = True
                Checkαwx2.Enabled = True
                Checkαwy2.Enabled = True
                Text無開建長X3.Enabled = True
                Text無開建長Y3.Enabled = True
                Text無開壁長X3.Enabled = True
                Text無開壁長Y3.Enabled = True
                Checkαwx3.Enabled = True
                Checkαwy3.Enabled = True
            End If


        End If


    End Sub


End Class
