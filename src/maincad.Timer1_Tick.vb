' Timer1 polls editing state and, when the watched values differ from the snapshot kept in WWWork,
' sets HozonCHK and redraws through GamenSaihyoji or YukaSentaku; which values are watched depends
' on WorkSentakuSyile. Timer2 counts ticks and calls savefileALL once HozonTime reaches
' JidoHozonTime * 60, but only while HozonCHK is set. PasswordCHK12 checks PASSWORD1 and PASSWORD3
' against Time_PASSWORD and sets PTypeChk, and Timer2 skips auto-saving entirely when PTypeChk is
' 1. MojiA replaces abcTaPw with the UTF-8 text of its Base64 decoding, so a second call would try
' to decode text that is already decoded.
Imports System.Text


Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim WWkkkda2 As String
        Dim WWkkkda1 As String

        WWkkkda1 = ""
        WWkkkda2 = ""
        ' An origin move with a nonzero offset is handled once: the flag is cleared and Timer1 is
        ' disabled. The branches below still run in this same tick.
        If (GentenIDOChk = True) AndAlso (GentenIDOX <> 0 Or GentenIDOY <> 0) Then
            HozonCHK = True
            Call GamenSaihyoji()
            ' DoEvents lets the redraw paint before the flag is cleared.
            System.Windows.Forms.Application.DoEvents()
            GentenIDOChk = False
            Timer1.Enabled = False
        End If

        If WorkSentakuSyile = 1 Then
            If ZokuHenkoChk = True Then
                HozonCHK = True
                Call GamenSaihyoji()
                ZokuHenkoChk = False
            End If
        ElseIf WorkSentakuSyile = 0 Then
            ' WWWork caches the last values seen, so a change redraws once rather than every tick.
            ' For example, if WWxx1 goes from 10 to 12, WWWork(0) becomes 12 and the next tick
            ' finds no difference.
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Or WWWork(4) <> Situmei Or WWWork(5) <> YukaZokuSei Or WWWork(6) <> SitumeiHyoji Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = Situmei
                WWWork(5) = YukaZokuSei
                WWWork(6) = SitumeiHyoji
                HozonCHK = True
                ' Rows whose type column is 1 get a full redraw; any other row goes through
                ' YukaSentaku.
                If CadData(WWorkLine, 0) = 1 Then
                    Call GamenSaihyoji()
                Else
                    Call YukaSentaku()
                End If
            End If
        ElseIf WorkSentakuSyile = 6 Then
            ' In mode 6, slot 4 tracks KoyaTakasa instead of Situmei.
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Or WWWork(4) <> KoyaTakasa Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                WWWork(4) = KoyaTakasa
                HozonCHK = True
                Call YukaSentaku()
            End If
        ElseIf WorkSentakuSyile = 3 Then
            ' Mode 3 watches only slots 0 and 2, and DokurituHenkoChk is cleared on every tick in
            ' this mode, whether or not a redraw happened.
            If WWWork(0) <> WWxx1 Or WWWork(2) <> WWyy1 Then
                WWWork(0) = WWxx1
                WWWork(2) = WWyy1
                HozonCHK = True
                Call GamenSaihyoji()
            ElseIf TaiShindanKOHO = 2 And DokurituHenkoChk = True Then
                HozonCHK = True
                Call GamenSaihyoji()
            End If
            DokurituHenkoChk = False
        ElseIf WorkSentakuSyile = 4 Then
            If WWWork(0) <> WWxx1 Or WWWork(1) <> WWxx2 Or WWWork(2) <> WWyy1 Or WWWork(3) <> WWyy2 Then
                WWWork(0) = WWxx1
                WWWork(1) = WWxx2
                WWWork(2) = WWyy1
                WWWork(3) = WWyy2
                HozonCHK = True
                Call GamenSaihyoji()
            End If
        ElseIf WorkSentakuSyile = 11 Then
            ' Slot 4 follows column 9 for type 12 rows and column 10 for type 13 rows; rows of any
            ' other type never redraw in mode 11.
            If CadData(WWorkLine, 0) = 12 And WWWork(4) <> CadData(WWorkLine, 9) Then
                WWWork(4) = CadData(WWorkLine, 9)
                HozonCHK = True
                Call GamenSaihyoji()
            Else
                If CadData(WWorkLine, 0) = 13 And WWWork(4) <> CadData(WWorkLine, 10) Then
                    WWWork(4) = CadData(WWorkLine, 10)
                    HozonCHK = True
                    Call GamenSaihyoji()
                End If
            End If
        ElseIf WorkSentakuSyile = 2 And WorkStyle = 6 Then
            ' This mode applies only when WorkStyle is 6, and the value is compared as a string
            ' through the locals.
            WWkkkda1 = SinData(SinWorkLine, 18)
            WWkkkda2 = WWWork(4)
            If WWkkkda2 <> WWkkkda1 Then
                WWWork(4) = SinData(SinWorkLine, 18)
                HozonCHK = True
                Call GamenSaihyoji()
            End If
        End If

        ' HozonCHK is copied to these six fields on every tick; this method never clears it.
        stuvwxy = HozonCHK
        stuuwxy = HozonCHK
        stuvvxy = HozonCHK
        stuvxxy = HozonCHK
        sttvwxy = HozonCHK
        stuwwxy = HozonCHK

    End Sub
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' When PTypeChk is 1, the counter stops and auto-saving is off.
        If PTypeChk = 1 Then Exit Sub
        HozonTime = HozonTime + 1
        ' HozonTime counts ticks, so with JidoHozonTime 5 the save fires on tick 300; the real
        ' time this takes depends on Timer2's interval.
        If HozonTime >= JidoHozonTime * 60 Then
            TimerHozonChk = True
            FileChk = 3
            If HozonCHK = True Then
                savefileALL()
            End If
            ' The counter resets even when HozonCHK was false and nothing was saved.
            TimerHozonChk = False
            HozonTime = 0
        End If

    End Sub
    Private Sub PasswordCHK12()
        Dim bbssc As Integer
        Dim wwwdsbb As String
        Dim WWWSbb() As String
        Dim TimeP1 As String
        Dim TimeP2 As String
        Dim TimeP3 As String

        ' Entries 0 and 3 must match, or the check fails at once.
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            PTypeChk = 1
            Exit Sub
        End If

        TimeP1 = ""
        TimeP2 = ""
        TimeP3 = ""

        ' A wrong prefix or suffix returns without changing PTypeChk.
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub        '「**-**-**」
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub

        TimeP2 = ""
        ' Mid from position 6 drops the first five characters, and the block below cuts everything
        ' from the first occurrence of abdTaPw onward.
        TimeP2 = Mid(PASSWORD1, 6)

        If Strings.Right(TimeP2, TdgWbb) = abdTaPw Then
            If Strings.Right(TimeP2, TdgWbb) = abdTaPw Then
                TimeP1 = Strings.Left(TimeP2, InStr(TimeP2, abdTaPw) - 1)
                TimeP2 = TimeP1
                TimeP1 = ""
            End If
        End If
        For bbssc = 1 To Len(TimeP2)
            wwwdsbb = Mid(TimeP2, bbssc, 1)
            If wwwdsbb <> "-" Then TimeP1 = TimeP1 & wwwdsbb
        Next
        TimeP2 = ""
        TimeP3 = ""
        ' Each step of 2 reads a TegWbb-long substring, converts it to a code point and appends
        ' that character.
        For bbssc = 1 To Len(TimeP1) Step 2
            TimeP2 = TimeP2 & ChrW(Mid(TimeP1, bbssc, TegWbb))
        Next
        TimeP2 = Trim(Str(Val(TimeP2) / TegWbb))
        TimeP3 = TimeP3 & Mid(TimeP2, 1, TegWbb)
        TimeP3 = TimeP3 & Mid(TimeP2, TcgWbb, TegWbb)
        TimeP3 = TimeP3 & Mid(TimeP2, TbgWbb, TegWbb)
        TimeP3 = TimeP3 & Mid(TimeP2, TdgWbb, TegWbb)
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            TimeP1 = Trim(Str(Val(TimeP3) - TagWbb))
        End If
        ' The value is left-padded with zeros to 8 digits, so "12345" becomes "00012345".
        If Len(TimeP1) < 8 Then
            For bbssc = 1 To 8 - Len(TimeP1)
                TimeP1 = "0" & TimeP1
            Next
        End If
        TimeP2 = ""
        TimeP2 = TimeP2 & Mid(TimeP1, 1, TegWbb)
        TimeP2 = TimeP2 & Mid(TimeP1, TbgWbb, TegWbb)
        TimeP2 = TimeP2 & Mid(TimeP1, TcgWbb, TegWbb)
        TimeP2 = TimeP2 & Mid(TimeP1, TdgWbb, TegWbb)
        TimeP2 = Trim(Str(Val(TimeP2) * TdgWbb))
        If Len(TimeP2) < 8 Then
            For bbssc = 1 To 8 - Len(TimeP2)
                TimeP2 = "0" & TimeP2
            Next
        End If
        ' The derived value must equal both entries 0 and 3; even then, PTypeChk changes only if
        ' the last three characters of PASSWORD1 equal abdTaPw.
        If TimeP2 = Time_PASSWORD(0) And TimeP2 = Time_PASSWORD(3) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then PTypeChk = 759746300
        Else
            PTypeChk = 1
        End If

        Time_PASSWORD(2) = ""
        ReDim WWWSbb(2)
        ' Concatenates the decimal code of each character of entry 0, so "AB" yields "6566".
        For bbssc = 1 To Len(Time_PASSWORD(0))
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), bbssc, 1))))
        Next

        ' Splits the digit string after 8 characters and scales each part separately.
        WWWSbb(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        WWWSbb(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb))
        Time_PASSWORD(2) = abgTaPw & WWWSbb(0) & abhTaPw & WWWSbb(1) & abiTaPw

        If PTypeChk = 1 Then Exit Sub
        If PASSWORD3 = "" Then Exit Sub
        If Strings.Left(PASSWORD3, TcgWbb) = abeTaPw And Strings.Right(PASSWORD3, TdgWbb) = abfTaPw Then
            WWWSbb(0) = Mid(PASSWORD3, 6)
            WWWSbb(0) = Strings.Left(WWWSbb(0), Len(WWWSbb(0)) - TdgWbb)
            WWWSbb(1) = Trim(Str(Val(Strings.Left(WWWSbb(0), InStr(WWWSbb(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))
            WWWSbb(2) = Trim(Str(Val(Mid(WWWSbb(0), InStr(WWWSbb(0), abhTaPw) + 1)) / TegWbb * TbgWbb))
            ' The two parsed parts are compared in swapped order against the rebuilt
            ' Time_PASSWORD(2).
            If Time_PASSWORD(2) = abgTaPw & WWWSbb(2) & abhTaPw & WWWSbb(1) & abiTaPw Then
                PTypeChk = 759746315
            Else
                PTypeChk = 759746300
            End If
        Else
            PTypeChk = 759746300
        End If

    End Sub
    Private Sub MojiA()
        Dim bytData() As Byte
        Dim sData As String
        Dim mojiStr As String

        mojiStr = abcTaPw
        ' FromBase64String throws FormatException if the text is not valid Base64.
        bytData = Convert.FromBase64String(mojiStr)
        sData = System.Text.Encoding.UTF8.GetString(bytData)
        abcTaPw = sData
    End Sub
End Class
