Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.PowerPacks
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "メンバー変数"
    '***********************************************************
    '* メンバー変数宣言                                        *
    '***********************************************************
    '整数型
#End Region

    ''' <summary>
    ''' Arrow keys and Tab are flagged as input keys so that main_bord receives them instead of the
    ''' form using them to move focus. Shift acts as a toggle rather than a hold.
    ''' </summary>
    Private Sub main_bord_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles main_bord.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.Left, Keys.Up, Keys.Right, Keys.Down
                '矢印
                e.IsInputKey = True
                Exit Sub
            Case Keys.Tab
                e.IsInputKey = True
                Exit Sub
            ' Each Shift press flips ShiftDownChk and shows or hides Label水平垂直 with it, so the
            ' label always matches the flag. This happens only when WorkStyle is 0.
            Case Keys.ShiftKey
                If WorkStyle = 0 Then
                    If ShiftDownChk Then
                        ShiftDownChk = False
                        Label水平垂直.Visible = False
                    Else
                        ShiftDownChk = True
                        Label水平垂直.Visible = True
                    End If
                Else
                    ' In any other WorkStyle, Shift forces the mode off instead of toggling it.
                    ShiftDownChk = False
                    Label水平垂直.Visible = False
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The wheel direction picks the sign. Shift alone pans GentenY, Control alone pans GentenX,
    ''' and any other modifier state zooms. A step that crosses a limit is undone and returns early,
    ''' so the board is redrawn only after an accepted change.
    ''' </summary>
    Private Sub sub_bord_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sub_bord.MouseWheel
        ' Keeps the scale from before this notch so that a zoom past either limit can be restored
        ' exactly.
        Dim nowscaleFactor As Double
        '画面情報 int(画面幅nの場合はint(-n/2)から-int(-n/2)まで
        nowscaleFactor = scaleFactor
        'In VB the returned value is positive when rolling the wheel forward or upward and negative when rolling back or downward.
        If e.Delta < 0 Then
            ' The test uses =, so Shift must be the only modifier held. Shift+Control falls
            ' through to the zoom branch.
            If Control.ModifierKeys = Keys.Shift Then
                GentenY = GentenY - 0.1
                ' h is the board height in drawing units. For example, a height of 600 at scale
                ' 0.02 gives h = 30000. With GentenY at -1.5 the bottom edge is -15000 - 45000 =
                ' -60000, which is still allowed. One more step to -1.6 gives -63000, which is
                ' reverted.
                h = Int(main_bord.Height / scaleFactor)
                If Int(-h / 2 + h * GentenY) < -60000 Then
                    GentenY = GentenY + 0.1
                    Return
                End If
            ElseIf Control.ModifierKeys = Keys.Control Then
                GentenX = GentenX - 0.1
                ' The same check applies horizontally. The visible right edge w/2 - w*GentenX may
                ' not pass 60000, so GentenX is stepped back when it would.
                w = Int(main_bord.Width / scaleFactor)
                If Int(w / 2 - w * GentenX) > 60000 Then
                    GentenX = GentenX + 0.1
                    Return
                End If
            Else
                ' Each notch changes the scale by 0.005, and the result must stay between 0.010
                ' and 0.080. Otherwise the saved value is put back.
                scaleFactor = scaleFactor - 0.005F
                If scaleFactor < 0.010 Then
                    scaleFactor = nowscaleFactor
                    Return
                End If
            End If
        Else
            If Control.ModifierKeys = Keys.Shift Then
                GentenY = GentenY + 0.1
                h = Int(main_bord.Height / scaleFactor)
                ' This mirrors the downward case. The top edge h/2 + h*GentenY may not pass 60000.
                If Int(h / 2 + h * GentenY) > 60000 Then
                    GentenY = GentenY - 0.1
                    Return
                End If
            ElseIf Control.ModifierKeys = Keys.Control Then
                GentenX = GentenX + 0.1
                w = Int(main_bord.Width / scaleFactor)
                ' The left edge -w/2 - w*GentenX may not go below -60000.
                If Int(-w / 2 - w * GentenX) < -60000 Then
                    GentenX = GentenX - 0.1
                    Return
                End If
            Else
                scaleFactor = scaleFactor + 0.005F
                If scaleFactor > 0.080 Then
                    scaleFactor = nowscaleFactor
                    Return
                End If
            End If
        End If
        '再描画
        JikuGamenHyoji()
    End Sub

    ''' <summary>
    ''' Unlike main_bord, this board only claims arrows and Tab as input keys. Shift is left to
    ''' normal handling.
    ''' </summary>
    Private Sub sub_bord_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles sub_bord.PreviewKeyDown
        Select Case e.KeyCode
            Case Keys.Up, Keys.Left, Keys.Right, Keys.Down
                '矢印
                e.IsInputKey = True
            Case Keys.Tab
                e.IsInputKey = True
        End Select
    End Sub

    ''' <summary>
    ''' The check compares a code derived from PASSWORD1 with the stored Time_PASSWORD entries and
    ''' writes the outcome to PTypeChk. It then rebuilds Time_PASSWORD(2) and, if the first result
    ''' is not 1, checks PASSWORD3 against it.
    ''' </summary>
    Private Sub PasswordCHK15()

        Dim TMPPASSWORD() As String
        Dim TMPPASSWORD2 As String = ""
        Dim w2 As String = ""
        Dim w3 As String = ""
        Dim ii As Integer
        Dim gmoji As String
        '++++++++++++++++++++++++++++++++++++++++++++++++++
        'PASSWORD　チェック処理 5.2040.1
        '++++++++++++++++++++++++++++++++++++++++++++++++++
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        ' A wrong prefix or suffix returns at once. PTypeChk and Time_PASSWORD(2) are then left
        ' untouched.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub

        TMPPASSWORD2 = Mid(PASSWORD1, 6)
        If Strings.Right(TMPPASSWORD2, TdgWbb) = abdTaPw Then
            If Strings.Right(TMPPASSWORD2, TdgWbb) = abdTaPw Then
                w2 = Strings.Left(TMPPASSWORD2, InStr(TMPPASSWORD2, abdTaPw) - 1)
                TMPPASSWORD2 = w2
                w2 = ""
            End If
        End If

        ' Every "-" is removed from the body before it is read in two-character steps below.
        For ii = 1 To Len(TMPPASSWORD2)
            gmoji = Mid(TMPPASSWORD2, ii, 1)
            If gmoji <> "-" Then
                w2 = w2 & gmoji
            End If
        Next

        TMPPASSWORD2 = "" : w3 = ""
        For ii = 1 To Len(w2) Step 2
            TMPPASSWORD2 = TMPPASSWORD2 & ChrW(Mid(w2, ii, TegWbb))
        Next

        TMPPASSWORD2 = Trim(Str(Val(TMPPASSWORD2) / TegWbb))

        w3 = w3 & Mid(TMPPASSWORD2, 1, TegWbb)
        w3 = w3 & Mid(TMPPASSWORD2, TcgWbb, TegWbb)
        w3 = w3 & Mid(TMPPASSWORD2, TbgWbb, TegWbb)
        w3 = w3 & Mid(TMPPASSWORD2, TdgWbb, TegWbb)

        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            w2 = Trim(Str(Val(w3) - TagWbb))
        End If
        ' The value is left-padded with zeros to eight characters. For example, "1234" becomes
        ' "00001234".
        If Len(w2) < 8 Then
            For ii = 1 To 8 - Len(w2)
                w2 = "0" & w2
            Next
        End If
        TMPPASSWORD2 = ""
        TMPPASSWORD2 = TMPPASSWORD2 & Mid(w2, 1, TegWbb)
        TMPPASSWORD2 = TMPPASSWORD2 & Mid(w2, TbgWbb, TegWbb)
        TMPPASSWORD2 = TMPPASSWORD2 & Mid(w2, TcgWbb, TegWbb)
        TMPPASSWORD2 = TMPPASSWORD2 & Mid(w2, TdgWbb, TegWbb)

        TMPPASSWORD2 = Trim(Str(Val(TMPPASSWORD2) * TdgWbb))
        If Len(TMPPASSWORD2) < 8 Then
            For ii = 1 To 8 - Len(TMPPASSWORD2)
                TMPPASSWORD2 = "0" & TMPPASSWORD2
            Next
        End If

        ' The derived code must equal both stored entries. Any mismatch sets PTypeChk to 1.
        If TMPPASSWORD2 = Time_PASSWORD(0) And TMPPASSWORD2 = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 1
        End If

        ' Time_PASSWORD(2) is rebuilt from the character codes of Time_PASSWORD(0) on every path
        ' that gets this far. The PASSWORD3 comparison below depends on it.
        Time_PASSWORD(2) = ""
        ReDim TMPPASSWORD(2)
        For ii = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), ii, 1))))
        Next
        TMPPASSWORD(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        TMPPASSWORD(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & TMPPASSWORD(0) & abhTaPw & TMPPASSWORD(1) & abiTaPw

        ' An empty PASSWORD3 keeps the result from the first check. A wrong prefix or suffix on
        ' PASSWORD3 sets the lower of the two non-1 results.
        If PTypeChk <> 1 Then
            If PASSWORD3 = "" Then Exit Sub
            If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                TMPPASSWORD(0) = Mid(PASSWORD3, 6)
                TMPPASSWORD(0) = Strings.Left(TMPPASSWORD(0), Len(TMPPASSWORD(0)) - TdgWbb)
                TMPPASSWORD(1) = Trim(Str(Val(Strings.Left(TMPPASSWORD(0), InStr(TMPPASSWORD(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                TMPPASSWORD(2) = Trim(Str(Val(Mid(TMPPASSWORD(0), InStr(TMPPASSWORD(0), abhTaPw) + 1)) / TegWbb * TbgWbb))
                If Time_PASSWORD(2) = abgTaPw & TMPPASSWORD(2) & abhTaPw & TMPPASSWORD(1) & abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        End If
    End Sub

    ''' <summary>
    ''' TagWbc and abkTaPw are decoded in place from Base64 to UTF-8 text. A second call would pass
    ''' text that is already decoded to FromBase64String.
    ''' </summary>
    Private Sub MojiE()
        '製品情報 m
        Dim b() As Byte
        Dim wkMoji As String = TagWbc
        b = System.Convert.FromBase64String(wkMoji)
        TagWbc = System.Text.Encoding.UTF8.GetString(b)

        b = System.Convert.FromBase64String(abkTaPw)
        abkTaPw = System.Text.Encoding.UTF8.GetString(b)
    End Sub

End Class
