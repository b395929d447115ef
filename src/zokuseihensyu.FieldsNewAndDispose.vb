' Holds the form's working arrays and selection flags, builds the form through
' InitializeComponent, and releases the component container on disposal.
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。

    Dim Work(3)         '旧座標データ保存用配列 
    Dim WWork(3)        '旧座標データ保存用配列
    Dim aaa(100) As String
    ''' <summary>
    ''' VB array bounds are upper indexes, so (7) gives eight elements, 0 to 7.
    ''' </summary>
    Dim X_Zahyo(7)
    Dim Y_Zahyo(7)
    Dim X_L(1)
    Dim Y_L(1)
    Dim KaitenKeisan(1, 7)

    Dim KabeSiyobango As Integer = 1 '選択した壁番号保存用
    Dim m_bFlag As Boolean = False      'true=デザインモード,false=実行モード

    Dim YosoUmuChk As Boolean = False   '要素有無チェック用 true:要素有り、false:要素なし
    Dim SentakuKabeNo = 0
    Dim SentakuYukaZahyo(4)

    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally runs the base Form cleanup even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
