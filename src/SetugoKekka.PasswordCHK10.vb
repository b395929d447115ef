Partial Public Class SetugoKekka
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PTypeChk is set to 1 when either comparison below fails. A successful check can set it to
    ''' 759746300 or 759746315. The early exits leave PTypeChk as it was.
    ''' </summary>
    Private Sub PasswordCHK10()
        '============================================================================
        '3 ﾊﾟｽﾜｰﾄﾞ生成
        'Time_Password(0) 大被験者
        'Time_Password(1) 生成ﾊﾟｽﾜｰﾄﾞ（変換後）
        'Time_Password(2) 生成ﾊﾟｽﾜｰﾄﾞ（復元後）
        'Time_Password(3) 説明入力時のﾊﾟｽﾜｰﾄﾞ
        '============================================================================
        '被験者IDの比較
        If Time_PASSWORD(0) <> Time_PASSWORD(3) Then
            ' A mismatch here stops the check before PASSWORD1 is examined.
            PTypeChk = 1
            Exit Sub
        End If
        'ﾊﾟｽﾜｰﾄﾞ右部2（特殊ID）
        Dim LI_COUNT As Integer
        Dim WW_PASS As String = ""
        Dim NW_PASS As String = ""
        Dim WP_NAME As String = ""
        Dim Char_buff As String
        'ﾊﾟｽﾜｰﾄﾞ分析
        If Strings.Left(PASSWORD1, TcgWbb) <> abcTaPw Then Exit Sub
        If Strings.Right(PASSWORD1, TdgWbb) <> abdTaPw Then Exit Sub
        '共学企業名を除く
        NW_PASS = Mid(PASSWORD1, 6)
        If Strings.Right(NW_PASS, TdgWbb) = abdTaPw Then
            If Strings.Right(NW_PASS, TdgWbb) = abdTaPw Then
                WW_PASS = Strings.Left(NW_PASS, InStr(NW_PASS, abdTaPw) - 1) 'ｶﾝﾏにて区切る
                NW_PASS = WW_PASS
                WW_PASS = ""
            End If
        End If
        '-を除く
        For LI_COUNT = 1 To Len(NW_PASS)
            Char_buff = Mid(NW_PASS, LI_COUNT, 1)
            If Char_buff <> "-" Then WW_PASS = WW_PASS + Char_buff
        Next LI_COUNT
        NW_PASS = "" '-を除いた、ﾊﾟｽﾜｰﾄﾞ復元桁(入力後）
        WP_NAME = "" '生成ﾊﾟｽﾜｰﾄﾞ（変換後）
        For LI_COUNT = 1 To Len(WW_PASS) Step 2
            ' Each numeric chunk becomes one character through ChrW. A chunk that is not numeric
            ' makes CInt throw.
            NW_PASS = NW_PASS & ChrW(CInt(Mid(WW_PASS, LI_COUNT, TegWbb)))
        Next
        ' Val reads the leading number of the decoded text, or 0 if there is none. Str adds a
        ' leading space for non-negative values, and Trim removes it.
        NW_PASS = Trim(Str(Val(NW_PASS) / TegWbb))
        WP_NAME = WP_NAME & Mid(NW_PASS, 1, TegWbb)
        WP_NAME = WP_NAME & Mid(NW_PASS, TcgWbb, TegWbb)
        WP_NAME = WP_NAME & Mid(NW_PASS, TbgWbb, TegWbb)
        WP_NAME = WP_NAME & Mid(NW_PASS, TdgWbb, TegWbb)
        'ﾊﾟｽﾜｰﾄﾞ2&3について
        If Strings.Right(PASSWORD1, TdgWbb) = abdTaPw Then
            WW_PASS = Trim(Str(Val(WP_NAME) - TagWbb))
        End If
        'ﾊﾟｽﾜｰﾄﾞ変換
        '        'ﾊﾟｽﾜｰﾄﾞ桁合わせ
        If Len(WW_PASS) < 8 Then
            For LI_COUNT = 1 To 8 - Len(WW_PASS)
                WW_PASS = "0" & WW_PASS
            Next
        End If
        'ﾊﾟｽﾜｰﾄﾞ入れ替え
        NW_PASS = ""
        NW_PASS = NW_PASS & Mid(WW_PASS, 1, TegWbb)
        NW_PASS = NW_PASS & Mid(WW_PASS, TbgWbb, TegWbb)
        NW_PASS = NW_PASS & Mid(WW_PASS, TcgWbb, TegWbb)
        NW_PASS = NW_PASS & Mid(WW_PASS, TdgWbb, TegWbb)
        NW_PASS = Trim(Str(Val(NW_PASS) * TdgWbb))
        If Len(NW_PASS) < 8 Then
            For LI_COUNT = 1 To 8 - Len(NW_PASS)
                NW_PASS = "0" & NW_PASS
            Next
        End If
        ' Both stored IDs must equal the rebuilt value.
        If (NW_PASS = Time_PASSWORD(0)) And (NW_PASS = Time_PASSWORD(3)) Then
            If Strings.Right(PASSWORD1, 3) = abdTaPw Then  '説明時に作成したパスワード
                PTypeChk = 759746300  '全てに対し行う
            End If
        Else
            PTypeChk = 1
        End If
        '説明実施中のパスワード照合
        Time_PASSWORD(2) = ""
        Dim WORK_PA_100(2) As String
        '前半部分
        For LI_COUNT = 1 To Len(Time_PASSWORD(0))
            ' Each character of the ID is appended as its decimal code, so "AB" gives "6566".
            Time_PASSWORD(2) = Time_PASSWORD(2) & Trim(Str(AscW(Mid(Time_PASSWORD(0), LI_COUNT, 1))))
        Next
        ' The first eight digits and the remaining digits are scaled separately.
        WORK_PA_100(0) = Trim(Str(Val(Strings.Left(Time_PASSWORD(2), 8)) * TbgWbb))
        WORK_PA_100(1) = Trim(Str(Val(Mid(Time_PASSWORD(2), 9)) * TcgWbb)) 'GS_ID別
        'パスワード作成
        Time_PASSWORD(2) = abgTaPw & WORK_PA_100(0) & abhTaPw & WORK_PA_100(1) & abiTaPw
        If PTypeChk <> 1 Then
            If PASSWORD3 = "" Then
                Exit Sub
            End If
            ''徴収証書発行控えを除いたパスワード与件有りの場合
            If (Strings.Left(PASSWORD3, TcgWbb) = abeTaPw) And (Strings.Right(PASSWORD3, TdgWbb) = abfTaPw) Then
                '前半部分
                WORK_PA_100(0) = Mid(PASSWORD3, 6)
                WORK_PA_100(0) = Strings.Left(WORK_PA_100(0), Len(WORK_PA_100(0)) - TdgWbb)
                '前半部分のパスワード
                WORK_PA_100(1) = Trim(Str(Val(Strings.Left(WORK_PA_100(0), InStr(WORK_PA_100(0), abhTaPw) - 1)) / TdgWbb * TcgWbb))  'GS_ID別
                '後半部分のパスワード
                WORK_PA_100(2) = Trim(Str(Val(Mid(WORK_PA_100(0), InStr(WORK_PA_100(0), abhTaPw) + 1)) / TegWbb * TbgWbb))  'GS_ID別
                'パスワード与件を作成し照合する
                If Time_PASSWORD(2) = abgTaPw & WORK_PA_100(2) & abhTaPw & WORK_PA_100(1) & abiTaPw Then
                    PTypeChk = 759746315
                Else
                    PTypeChk = 759746300
                End If
            Else
                PTypeChk = 759746300
            End If
        Else
            ' A failed first check ends the routine without looking at PASSWORD3.
            Exit Sub
        End If
    End Sub
End Class
