' Checks a password string against stored time values and records the verdict in PTypeChk, and
' keeps this form's print options in step with maincad and the print buttons. PasswordCHK10 reads
' PASSWORD1, PASSWORD3 and the Time_PASSWORD array, and rebuilds Time_PASSWORD(2) from
' Time_PASSWORD(0) along the way. The Check接合 handler mirrors its state onto maincad and then
' calls KanamonoKAZU. The Check直下率 handler switches between print-button and A3-preview states.
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    Private Sub PasswordCHK10()
        ' Both stored time entries must match before any decoding is done; if they differ,
        ' PTypeChk becomes 1 and the check stops.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        Dim A() As String
        Dim X As Integer
        Dim Password As String = "", Time_Left As String = "", Time_hidari_s As String = ""

        ' PASSWORD1 must carry the expected prefix and suffix markers; otherwise the method
        ' returns without changing PTypeChk.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then
            Exit Sub
        ElseIf Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then
            Exit Sub
        Else
            ' Drops the first five characters. If the remainder still ends with the suffix marker,
            ' everything from that marker's first occurrence onward is cut away.
            Time_Left = Mid(PASSWORD1, 6)
            If Strings.Right(Time_Left, TdgWbb) = abdTaPw AndAlso Strings.Right(Time_Left, TdgWbb) = abdTaPw Then
                Password = Strings.Left(Time_Left, InStr(Time_Left, abdTaPw) - 1)
                Time_Left = Password
                Password = ""
            End If
            ' Removes every hyphen, so grouped input such as 12-34 becomes 1234.
            For X = 1 To Len(Time_Left)
                Dim Time_hidari As String = Mid(Time_Left, X, 1)
                If Time_hidari <> "-" Then Password = Password + Time_hidari
            Next X
            Time_Left = "" : Time_hidari_s = ""
            ' Walks the digits two at a time and turns the numeric value of each TegWbb-character
            ' chunk into a character with ChrW. The result is then scaled and reassembled from
            ' fixed positions.
            For X = 1 To Len(Password) Step 2
                Time_Left = Time_Left + ChrW(Mid(Password, X, TegWbb))
            Next X
            Time_Left = Trim(Str((Val(Time_Left)) / TegWbb))
            Time_hidari_s = Time_hidari_s + Mid(Time_Left, 1, TegWbb)
            Time_hidari_s = Time_hidari_s + Mid(Time_Left, TcgWbb, TegWbb)
            Time_hidari_s = Time_hidari_s + Mid(Time_Left, TbgWbb, TegWbb)
            Time_hidari_s = Time_hidari_s + Mid(Time_Left, TdgWbb, TegWbb)
            If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
                Password = Trim(Str((Val(Time_hidari_s)) - TagWbb))
            End If
            ' Left-pads with zeros to eight characters, so 12345 becomes 00012345 and the later
            ' Mid calls read the intended positions.
            If Len(Password) < 8 Then
                For X = 1 To (8 - Len(Password)) : Password = "0" + Password : Next X
            End If
            Time_Left = "" : Time_Left = Time_Left + Mid(Password, 1, TegWbb)
            Time_Left = Time_Left + Mid(Password, TbgWbb, TegWbb)
            Time_Left = Time_Left + Mid(Password, TcgWbb, TegWbb)
            Time_Left = Time_Left + Mid(Password, TdgWbb, TegWbb)
            Time_Left = Trim(Str((Val(Time_Left)) * TdgWbb))
            If Len(Time_Left) < 8 Then
                For X = 1 To (8 - Len(Time_Left)) : Time_Left = "0" + Time_Left : Next X
            End If
            ' The derived eight-character value must equal both stored time entries. A match with
            ' the expected suffix sets the intermediate code; a mismatch sets 1.
            If Time_Left = Time_PASSWORD(0) And Time_Left = Time_PASSWORD(3) Then
                If Strings.Right(PASSWORD1, 3) = abdTaPw Then PTypeChk = 759746300
            Else
                PTypeChk = 1
            End If
            ' Concatenates the decimal character codes of Time_PASSWORD(0), splits the result
            ' after eight digits, scales each half and wraps the halves in markers. This runs
            ' whether or not the check above passed.
            Time_PASSWORD(2) = ""
            ReDim A(2)
            For X = 1 To Len(Time_PASSWORD(0))
                Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), X, 1))))
            Next X
            A(0) = Trim(Str(((Val(Strings.Left(Time_PASSWORD(2), 8))) * TbgWbb)))
            A(1) = Trim(Str(((Val(Mid(Time_PASSWORD(2), 9))) * TcgWbb)))
            Time_PASSWORD(2) = (abgTaPw) & A(0) & abhTaPw & A(1) & abiTaPw
            ' PASSWORD3 is examined only after the first check has passed; an empty PASSWORD3
            ' leaves the intermediate result in place.
            If PTypeChk <> 1 Then
                If PASSWORD3 = "" Then
                    Exit Sub
                ElseIf Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
                    A(0) = Mid(PASSWORD3, 6)
                    A(0) = Strings.Left(A(0), Len(A(0)) - TdgWbb)
                    ' Rescales the two numbers on either side of abhTaPw inside PASSWORD3. They
                    ' are compared in swapped order against Time_PASSWORD(2), and a match raises
                    ' PTypeChk to the higher code.
                    A(1) = Trim(Str(((Val(Strings.Left(A(0), InStr(A(0), abhTaPw) - 1))) / TdgWbb) * TcgWbb))
                    A(2) = Trim(Str(((Val(Mid(A(0), InStr(A(0), abhTaPw) + 1))) / TegWbb) * TbgWbb))
                    If Time_PASSWORD(2) = (abgTaPw) & A(2) & abhTaPw & A(1) & abiTaPw Then
                        PTypeChk = 759746315
                    Else
                        PTypeChk = 759746300
                    End If
                Else
                    PTypeChk = 759746300
                End If
            End If
        End If
    End Sub

    Private Sub Check接合_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check接合.CheckedChanged
        ' Copies the checked state to maincad's checkbox, menu item and overview checkbox, tints
        ' both checkboxes, and stores the state in SetugoSiyoChk. KanamonoKAZU runs in both
        ' branches.
        If Check接合.Checked = True Then
            Check接合.BackColor = System.Drawing.Color.FromArgb(CType(CType(&HC0, System.Byte), Integer), CType(CType(&HFF, System.Byte), Integer), CType(CType(&HFF, System.Byte), Integer))
            maincad.Check接合.Checked = True
            maincad.Check接合.BackColor = System.Drawing.Color.FromArgb(CType(CType(&HC0, System.Byte), Integer), CType(CType(&HFF, System.Byte), Integer), CType(CType(&HFF, System.Byte), Integer))
            maincad.接合部仕様ToolStripMenuItem.Checked = True
            maincad.Check概要接合部.Checked = True
            SetugoSiyoChk = True
        Else
            Check接合.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            maincad.Check接合.Checked = False
            maincad.Check接合.BackColor = System.Drawing.Color.FromKnownColor(System.Drawing.KnownColor.Control)
            maincad.接合部仕様ToolStripMenuItem.Checked = False
            maincad.Check概要接合部.Checked = False
            SetugoSiyoChk = False
        End If
        Call KanamonoKAZU()
    End Sub


    Private Sub Check直下率_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check直下率.CheckedChanged
        ' Checking forces no all-page printing, disables both option groups and the print button,
        ' and leaves only the A3 preview enabled. Unchecking re-enables GroupBox2 only when
        ' GroupBox2EnablChk is True.
        If Check直下率.Checked = True Then
            Radio全頁印刷無.Checked = True
            GroupBox1.Enabled = False
            GroupBox2.Enabled = False
            Check平面図Ａ３.Checked = False
            Button印刷.Enabled = False
            ButtonプレビューＡ３.Enabled = True
        Else
            GroupBox1.Enabled = True
            If GroupBox2EnablChk = True Then
                GroupBox2.Enabled = True
            End If
            Button印刷.Enabled = True
            ButtonプレビューＡ３.Enabled = False
        End If
    End Sub
End Class
