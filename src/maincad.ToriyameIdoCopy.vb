Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

#Region "クラス内変数"

#Region "グラフィック関連"
#End Region

#End Region

#Region "メソッド"
    ''' <summary>
    ''' Appends the temporary line rows to the main drawing data, then returns the move/copy command
    ''' to its starting prompt and redraws. Rows 1 to ItijiDataCount of ItijiData, columns 0 to 38,
    ''' are copied and then zeroed.
    ''' </summary>
    Private Sub ToriyameIdoCopy()
        Dim i As Integer
        Dim j As Integer
        For i = 1 To ItijiDataCount
            For j = 0 To 38
                ' Target rows follow the last used row: with LineCount 10 and ItijiDataCount 3,
                ' CadData rows 11 to 13 receive the data.
                CadData(LineCount + i, j) = ItijiData(i, j)
                ItijiData(i, j) = 0
            Next j
        Next i

        drawFlag = False            'drawFlag初期状態ｾｯﾄ

        IdoHukusyaChk = False
        ' WorkStyle 4 gets the move prompt and 5 the copy prompt; other values leave the status
        ' text unchanged. Selection style 0 or 6 asks for a floor click, others for an area drag.
        If WorkStyle = 4 Then
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            End If
        ElseIf WorkStyle = 5 Then
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            End If
        End If

        EriaSerchChk = False                '線分検索用フラグ初期状態ｾｯﾄ
        ' Runs after the copy loop, which uses the old LineCount as its base, and before
        ' ItijiDataCount is zeroed.
        LineCount += ItijiDataCount         '線分カウント値調整
        ItijiDataCount = 0                  '一時変数初期化
        GamenSaihyoji()                     '再表示
    End Sub
    ''' <summary>
    ''' Same reset as ToriyameIdoCopy, but the temporary rows are only zeroed, not copied into
    ''' CadData.
    ''' </summary>
    Private Sub ToriyameIdoCopy2()
        Dim i As Integer
        Dim j As Integer
        For i = 1 To ItijiDataCount
            For j = 0 To 38
                ItijiData(i, j) = 0
            Next j
        Next i

        drawFlag = False            'drawFlag初期状態ｾｯﾄ

        IdoHukusyaChk = False
        If WorkStyle = 4 Then
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                ToolStripStatusLabel1.Text = "　移動する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            End If
        ElseIf WorkStyle = 5 Then
            If WorkSentakuSyile = 0 Or WorkSentakuSyile = 6 Then
                ToolStripStatusLabel1.Text = "　床を左クリック"
            Else
                ToolStripStatusLabel1.Text = "　複写する線分をエリアで囲む（左ボタンを押しながらマウスを移動して左ボタンを放す）"
            End If
        End If

        EriaSerchChk = False                '線分検索用フラグ初期状態ｾｯﾄ


        LineCount += ItijiDataCount         '線分カウント値調整

        ItijiDataCount = 0                  '一時変数初期化
        GamenSaihyoji()                     '再表示
    End Sub
#End Region

End Class
