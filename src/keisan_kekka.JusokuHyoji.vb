' Checks an entered licence-style code against stored reference values and displays wall-quantity
' results for one storey, as part of the keisan_kekka form. PasswordCHK10 decodes PASSWORD1 and,
' if there is one, PASSWORD3. It compares the results with entries of Time_PASSWORD and reports
' the outcome only through PTypeChk. JusokuHyoji reads the shared result arrays at storey index
' HyojiKaisu and fills four ListViews. It also writes a pass/fail text and an end-balance ratio
' per direction back into JusokuKabeHantei and JusokuKabeRitu. Two MouseEnter handlers move focus
' to their list.
Partial Public Class keisan_kekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Storey index used as the first subscript of every result array read or written by
    ''' JusokuHyoji.
    ''' </summary>
    Private HyojiKaisu As Object

#Region "パスワードチェック(Sub)"
    Private Sub PasswordCHK10()
        Dim counter As Integer
        Dim PWBANGO() As String
        Dim BefPASSWORD As String
        Dim AftPASSWORD As String
        Dim COPY_PASSWORD1 As String
        ' Entries 0 and 3 must agree before any decoding; otherwise the check fails at once with
        ' PTypeChk = 1.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If
        BefPASSWORD = ""
        COPY_PASSWORD1 = ""
        AftPASSWORD = ""
        ' When the prefix or suffix markers do not match, nothing below runs and PTypeChk keeps
        ' whatever value it had before the call.
        If Strings.Left(PASSWORD1, TcgWbb) = abcTaPw Then
            If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
                ' Mid from position 6 drops the first five characters, so the prefix marker is
                ' assumed to be that long.
                COPY_PASSWORD1 = Mid(PASSWORD1, 6)
                If Strings.Right(COPY_PASSWORD1, TdgWbb) = abdTaPw Then
                    If Strings.Right(COPY_PASSWORD1, TdgWbb) = abdTaPw Then
                        ' Cuts the text at the first occurrence of the suffix marker, keeping only
                        ' the body between the markers.
                        BefPASSWORD = Strings.Left(COPY_PASSWORD1, InStr(COPY_PASSWORD1, abdTaPw) - 1)
                        COPY_PASSWORD1 = BefPASSWORD
                        BefPASSWORD = ""
                    End If
                End If
                ' Removes every hyphen, so grouping dashes typed by the user do not affect the
                ' result.
                For counter = 1 To Len(COPY_PASSWORD1)
                    AftPASSWORD = Mid(COPY_PASSWORD1, counter, 1)
                    If AftPASSWORD <> "-" Then
                        BefPASSWORD = BefPASSWORD & AftPASSWORD
                    End If
                Next
                COPY_PASSWORD1 = ""
                AftPASSWORD = ""

                ' Each slice starting at every second position is read as a number and turned into
                ' a character by its code. CInt throws if a slice is not numeric.
                For counter = 1 To Len(BefPASSWORD) Step 2
                    COPY_PASSWORD1 = COPY_PASSWORD1 & ChrW(CInt(Mid(BefPASSWORD, counter, TegWbb)))
                Next
                ' Val reads leading digits only and gives 0 when there are none. Trim removes the
                ' leading space that Str adds to non-negative numbers.
                COPY_PASSWORD1 = Trim(Str(Val(COPY_PASSWORD1) / TegWbb))
                ' Rebuilds a digit string from slices at fixed offsets of the decoded number, in a
                ' different order.
                AftPASSWORD = AftPASSWORD & Mid(COPY_PASSWORD1, 1, TegWbb)
                AftPASSWORD = AftPASSWORD & Mid(COPY_PASSWORD1, TcgWbb, TegWbb)
                AftPASSWORD = AftPASSWORD & Mid(COPY_PASSWORD1, TbgWbb, TegWbb)
                AftPASSWORD = AftPASSWORD & Mid(COPY_PASSWORD1, TdgWbb, TegWbb)

                If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
                    BefPASSWORD = Trim(Str(Val(AftPASSWORD) - TagWbb))
                End If

                ' Left-pads with zeros to eight characters so the slicing below always finds its
                ' positions; for example, 1234 becomes 00001234.
                If Len(BefPASSWORD) < 8 Then
                    For counter = 1 To 8 - Len(BefPASSWORD)
                        BefPASSWORD = "0" & BefPASSWORD
                    Next
                End If

                COPY_PASSWORD1 = ""

                ' Reorders the padded value's slices before scaling, so the result can be compared
                ' as an eight-digit string.
                COPY_PASSWORD1 = COPY_PASSWORD1 & Mid(BefPASSWORD, 1, TegWbb)
                COPY_PASSWORD1 = COPY_PASSWORD1 & Mid(BefPASSWORD, TbgWbb, TegWbb)
                COPY_PASSWORD1 = COPY_PASSWORD1 & Mid(BefPASSWORD, TcgWbb, TegWbb)
                COPY_PASSWORD1 = COPY_PASSWORD1 & Mid(BefPASSWORD, TdgWbb, TegWbb)

                COPY_PASSWORD1 = Trim(Str(Val(COPY_PASSWORD1) * TdgWbb))

                If Len(COPY_PASSWORD1) < 8 Then
                    For counter = 1 To 8 - Len(COPY_PASSWORD1)
                        COPY_PASSWORD1 = "0" & COPY_PASSWORD1
                    Next
                End If

                ' Success needs the decoded value to equal both Time_PASSWORD entries. The second
                ' marker test uses a literal length of 3, so PTypeChk may stay unchanged even when
                ' the values match.
                If COPY_PASSWORD1 = Time_PASSWORD(0) And COPY_PASSWORD1 = Time_PASSWORD(3) Then
                    If Strings.Right(PASSWORD1, 3) = abdTaPw Then  '数字を３文字チェック処理へ
                        PTypeChk = 759746300
                    End If
                Else
                    PTypeChk = 1
                End If

                ' Builds Time_PASSWORD(2) from the decimal character codes of entry 0. The first
                ' eight digits and the remainder are scaled separately and wrapped in markers,
                ' giving the reference string PASSWORD3 must reproduce.
                Time_PASSWORD(2) = ""
                ReDim PWBANGO(2)
                For counter = 1 To Len(Time_PASSWORD(0))
                    Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), counter, 1))))
                Next
                PWBANGO(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
                PWBANGO(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
                Time_PASSWORD(2) = abgTaPw & PWBANGO(0) & abhTaPw & PWBANGO(1) & abiTaPw

                ' The second code is checked only if the first did not fail. An empty PASSWORD3
                ' leaves the first result as it is.
                If PTypeChk <> 1 Then
                    If PASSWORD3 = "" Then Exit Sub

                    If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And _
                        Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then

                        PWBANGO(0) = Mid(PASSWORD3, 6)
                        PWBANGO(0) = Strings.Left(PWBANGO(0), Len(PWBANGO(0)) - TdgWbb)
                        ' Splits the inner text at the separator marker. Each half is rescaled so
                        ' it lines up with the halves built from Time_PASSWORD(2).
                        PWBANGO(1) = Trim(Str(Val(Strings.Left(PWBANGO(0), InStr(PWBANGO(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
                        PWBANGO(2) = Trim(Str(Val(Mid(PWBANGO(0), InStr(PWBANGO(0), abhTaPw) + 1)) / TegWbb * TbgWbb))
                        ' The halves are compared in swapped order, second then first. A mismatch
                        ' or a bad wrapper downgrades PTypeChk to 759746300.
                        If Time_PASSWORD(2) = abgTaPw & PWBANGO(2) & abhTaPw & PWBANGO(1) & abiTaPw Then
                            PTypeChk = 759746315
                        Else
                            PTypeChk = 759746300
                        End If
                    Else
                        PTypeChk = 759746300
                    End If
                End If
            End If
        End If

    End Sub
#End Region

#Region "住宅品確法用　イベントOK"
    ''' <summary>
    ''' Rebuilds the four result lists for storey HyojiKaisu. It then derives the pass/fail text and
    ''' the balance ratio for each direction, so it must run after those arrays are computed.
    ''' </summary>
    Private Sub JusokuHyoji()

        ' 住宅品確法

        ListView10.Clear()
        ' The first column is one pixel wide because every item's own text is empty. The labels
        ' and values live in the subitems.
        ListView10.Columns.Add("", 1, HorizontalAlignment.Left)
        ListView10.Columns.Add("", 86, HorizontalAlignment.Left)
        ListView10.Columns.Add("", 70, HorizontalAlignment.Right)
        ListView10.Items.Add("")
        ListView10.Items(0).SubItems.Add("1/4床面積 ㎡")
        ' ListView10 pairs area column 3 with X index 1, and ListView11 pairs area column 2 with X
        ' index 0. ListView12 and ListView13 use area columns 0 and 1 with Y indices 0 and 1.
        ListView10.Items(0).SubItems.Add(Format(MaxTakakuMenseki(HyojiKaisu, 3), "0.00"))
        ListView10.Items.Add("")
        ListView10.Items(1).SubItems.Add("必要耐力  kN")
        ListView10.Items(1).SubItems.Add(Format(HituyoKabe1P4X(HyojiKaisu, 1), "0.00"))
        ListView10.Items.Add("")
        ListView10.Items(2).SubItems.Add("存在耐力  kN")
        ListView10.Items(2).SubItems.Add(Format(SumKabe1P4X(HyojiKaisu, 1), "0.00"))
        ListView10.Items.Add("")
        ListView10.Items(3).SubItems.Add("充 足 率")
        ListView10.Items(3).SubItems.Add(Format(JusokuRituX(HyojiKaisu, 1), "0.00"))

        ListView11.Clear()
        ListView11.Columns.Add("", 1, HorizontalAlignment.Left)
        ListView11.Columns.Add("", 86, HorizontalAlignment.Left)
        ListView11.Columns.Add("", 70, HorizontalAlignment.Right)
        ListView11.Items.Add("")
        ListView11.Items(0).SubItems.Add("1/4床面積 ㎡")
        ListView11.Items(0).SubItems.Add(Format(MaxTakakuMenseki(HyojiKaisu, 2), "0.00"))
        ListView11.Items.Add("")
        ListView11.Items(1).SubItems.Add("必要耐力  kN")
        ListView11.Items(1).SubItems.Add(Format(HituyoKabe1P4X(HyojiKaisu, 0), "0.00"))
        ListView11.Items.Add("")
        ListView11.Items(2).SubItems.Add("存在耐力  kN")
        ListView11.Items(2).SubItems.Add(Format(SumKabe1P4X(HyojiKaisu, 0), "0.00"))
        ListView11.Items.Add("")
        ListView11.Items(3).SubItems.Add("充 足 率")
        ListView11.Items(3).SubItems.Add(Format(JusokuRituX(HyojiKaisu, 0), "0.00"))

        ListView12.Clear()
        ListView12.Columns.Add("", 1, HorizontalAlignment.Left)
        ListView12.Columns.Add("", 86, HorizontalAlignment.Left)
        ListView12.Columns.Add("", 70, HorizontalAlignment.Right)
        ListView12.Items.Add("")
        ListView12.Items(0).SubItems.Add("1/4床面積 ㎡")
        ListView12.Items(0).SubItems.Add(Format(MaxTakakuMenseki(HyojiKaisu, 0), "0.00"))
        ListView12.Items.Add("")
        ListView12.Items(1).SubItems.Add("必要耐力  kN")
        ListView12.Items(1).SubItems.Add(Format(HituyoKabe1P4Y(HyojiKaisu, 0), "0.00"))
        ListView12.Items.Add("")
        ListView12.Items(2).SubItems.Add("存在耐力  kN")
        ListView12.Items(2).SubItems.Add(Format(SumKabe1P4Y(HyojiKaisu, 0), "0.00"))
        ListView12.Items.Add("")
        ListView12.Items(3).SubItems.Add("充 足 率")
        ListView12.Items(3).SubItems.Add(Format(JusokuRituY(HyojiKaisu, 0), "0.00"))

        ListView13.Clear()
        ListView13.Columns.Add("", 1, HorizontalAlignment.Left)
        ListView13.Columns.Add("", 86, HorizontalAlignment.Left)
        ListView13.Columns.Add("", 70, HorizontalAlignment.Right)
        ListView13.Items.Add("")
        ListView13.Items(0).SubItems.Add("1/4床面積 ㎡")
        ListView13.Items(0).SubItems.Add(Format(MaxTakakuMenseki(HyojiKaisu, 1), "0.00"))
        ListView13.Items.Add("")
        ListView13.Items(1).SubItems.Add("必要耐力  kN")
        ListView13.Items(1).SubItems.Add(Format(HituyoKabe1P4Y(HyojiKaisu, 1), "0.00"))
        ListView13.Items.Add("")
        ListView13.Items(2).SubItems.Add("存在耐力  kN")
        ListView13.Items(2).SubItems.Add(Format(SumKabe1P4Y(HyojiKaisu, 1), "0.00"))
        ListView13.Items.Add("")
        ListView13.Items(3).SubItems.Add("充 足 率")
        ListView13.Items(3).SubItems.Add(Format(JusokuRituY(HyojiKaisu, 1), "0.00"))


        ' And evaluates both sides; OK requires both ends of the Y direction to reach at least 1.
        ' The result goes into column 0.
        If JusokuRituY(HyojiKaisu, 0) >= 1 And JusokuRituY(HyojiKaisu, 1) >= 1 Then
            JusokuKabeHantei(HyojiKaisu, 0) = "両端壁量充足率１以上　OK"
        Else
            JusokuKabeHantei(HyojiKaisu, 0) = "両端壁量充足率１未満　NG"
        End If

        ' The ratio is always smaller over larger, truncated, not rounded, to two decimals: 0.9
        ' and 1.3 give 0.6923, then Fix(69.23)/100 = 0.69. If the larger value is zero or below, 0
        ' is stored instead of dividing.
        If JusokuRituY(HyojiKaisu, 0) <= JusokuRituY(HyojiKaisu, 1) Then
            If JusokuRituY(HyojiKaisu, 1) <= 0 Then
                JusokuKabeRitu(HyojiKaisu, 0) = 0
            Else
                JusokuKabeRitu(HyojiKaisu, 0) = Fix((JusokuRituY(HyojiKaisu, 0) / JusokuRituY(HyojiKaisu, 1)) * 100) / 100
            End If
        ElseIf JusokuRituY(HyojiKaisu, 0) > JusokuRituY(HyojiKaisu, 1) Then
            If JusokuRituY(HyojiKaisu, 0) <= 0 Then
                JusokuKabeRitu(HyojiKaisu, 0) = 0
            Else
                JusokuKabeRitu(HyojiKaisu, 0) = Fix((JusokuRituY(HyojiKaisu, 1) / JusokuRituY(HyojiKaisu, 0)) * 100) / 100
            End If

        End If



        ' Same OK/NG rule for the X direction, stored in column 1 of JusokuKabeHantei.
        If JusokuRituX(HyojiKaisu, 0) >= 1 And JusokuRituX(HyojiKaisu, 1) >= 1 Then
            JusokuKabeHantei(HyojiKaisu, 1) = "両端壁量充足率１以上　OK"
        Else
            JusokuKabeHantei(HyojiKaisu, 1) = "両端壁量充足率１未満　NG"
        End If

        ' Same smaller-over-larger ratio as for Y, stored in column 1 of JusokuKabeRitu; for
        ' example, 1.2 and 1.5 give 0.8.
        If JusokuRituX(HyojiKaisu, 0) <= JusokuRituX(HyojiKaisu, 1) Then
            If JusokuRituX(HyojiKaisu, 1) <= 0 Then
                JusokuKabeRitu(HyojiKaisu, 1) = 0
            Else
                JusokuKabeRitu(HyojiKaisu, 1) = Fix((JusokuRituX(HyojiKaisu, 0) / JusokuRituX(HyojiKaisu, 1)) * 100) / 100
            End If
        ElseIf JusokuRituX(HyojiKaisu, 0) > JusokuRituX(HyojiKaisu, 1) Then
            If JusokuRituX(HyojiKaisu, 0) <= 0 Then
                JusokuKabeRitu(HyojiKaisu, 1) = 0
            Else
                JusokuKabeRitu(HyojiKaisu, 1) = Fix((JusokuRituX(HyojiKaisu, 1) / JusokuRituX(HyojiKaisu, 0)) * 100) / 100
            End If
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Gives the list focus as soon as the pointer enters it, without a click.
    ''' </summary>
    Private Sub ListView1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.MouseEnter
        ListView1.Select()
    End Sub

    Private Sub ListView2_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.MouseEnter
        ListView2.Select()
    End Sub
End Class
