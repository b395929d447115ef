' Holds the working state for a drawing form: flags, counters, status text and large Object-based
' arrays for coordinates and data rows. Field initializers run at construction, and then the
' constructor builds the designer controls. Dispose releases the components container only on an
' explicit dispose, then always hands off to the base Form.
Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    Private 移動複写X As Single = 0
    Private 移動複写Y As Single = 0

    Dim HojoHensyu As Integer = 0
    Dim HukusyaTop1 As Integer = 0
    Dim HukusyaLast As Integer = 0
    'グリッドデータの部分処理開始番号、終了番号
    Dim VWxx1 = 0
    Dim VWxx2 = 0
    Dim VWxx3 = 0
    Dim VWxx4 = 0
    Dim VWyy1 = 0
    Dim VWyy2 = 0
    Dim VWyy3 = 0
    Dim VWyy4 = 0
    Dim JuhukuYukaSeiri As Integer = 0
    Dim JuhukuKobetuNo As Integer = 0
    Dim StatusLabelSet1 As String = ""
    Dim StatusLabelSet2 As String = ""
    Dim StatusLabelSet3 As String = ""
    Dim HensyuName As String = ""
    'ワーク
    'オリジナルソースマクロ修正版
    'RC
    Dim WorkSeko(30) 'コマンド、
    ''' <summary>
    ''' VB array bounds are upper limits, so this is 2001 rows by 39 columns, indexed 0 to 2000 and
    ''' 0 to 38.
    ''' </summary>
    Dim WorkData(2000, 38) 'データ部分
    'マクロ
    Dim JusokuUXcount(3), JusokuDXcount(3), JusokuLYcount(3), JusokuRYcount(3) As Integer '上下左右
    Dim TatemonoHanteiHouhouX(9), TatemonoHanteiHouhouY(9) ' 建物の判定方法
    Dim YukaZahyo(3, 1) ' 距離を求める為に壁・武者・火灯り・グリーン頂点　特定の符合の根拠
    Dim KotenData(4000, 1) '固定データ(表示用XY)全長固定データ
    Dim ItijiData(1000, 38) ' 位置決定判定用
    Dim GoseiData(100, 38) ' 合成用

    Dim WWWork(6) '作業用の生データ

    Dim SankakuX(4)
    Dim SankakuY(4)
    Dim IsDragging As Boolean = False

    Dim w As Integer = 0
    Dim h As Integer = 0
    Dim wSub As Integer = 0
    Dim hSub As Integer = 0

    Dim GamenHyojiChk As Boolean = True

    ''' <summary>
    ''' Both arrays are typed Double by the shared As clause and hold two values each, at indexes 0
    ''' and 1.
    ''' </summary>
    Dim JusokuKotenX(1), JusokuKotenY(1) As Double ' 住所(起点)
    Dim aaaX(30) ''そのままバックアップ
    Dim aaaY(30)
    Dim ptTakaku(20) As System.Drawing.Point '芯の点を入れる
    Dim ptAAA(100) As System.Drawing.Point

    Dim KabeNumber As Integer = 0 '壁のnumber
    Dim JLNumber As Integer = 0 '壁の次ののnumber
    Dim JPNumber As Integer = 0 '柱,Plineのnumber

    Dim SETTEI(10) As String

    Dim KabeRyoX(3), KabeRyoY(3), KabeRyoXK(3), KabeRyoYK(3) As Object '壁量の壁のXY座標
    Dim Zahyo(1) As Object 'ゾーンの開始終了ｘｙ
    Dim WGosinX(3), WGosinY(3), WGosinXK(3), WGosinYK(3) As Object
    Dim AriaMDSub(3) As Object

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this Process's events; the instance is created
    ''' together with the form.
    ''' </summary>
    Private WithEvents objProcess As New System.Diagnostics.Process

    ''' <summary>
    ''' Read once per form instance, so a later change to the temp folder is not seen here.
    ''' </summary>
    Dim TempPath As String = System.IO.Path.GetTempPath()

    Private TakakuNyurokuChk As Boolean = False '高くロック入力チェック
    Private GentenHyoChk As Boolean = False '原点表示チェック
    Private IdoHyojiChk As Boolean = False '移動表示

    Public mouseDownPoint As System.Drawing.Point = System.Drawing.Point.Empty

    Private GenHasiraKabeHyoji As Boolean = True '起点柱
    Private GenHasiraKabeNo As Integer = 1 '起点柱NO
    Private SumiKMM As Integer = 0 '隅K
    Private TorisinHenNasiChk As Boolean = False '寸法変更ありON'
    Private m_bFlag As Boolean = False
    Private ZZ(2) As String
    Private YusenkenChk As Boolean = False '優先権'linkshow
    Private YosoUmuChk As Boolean = False '要素あり'

    Private RekkaKensyoChk As Boolean = False '壁量表示～劣化判断の表示チェック用
    Private RekkaKensyoKeisanChk As Boolean = False ' 劣化判断の表示チェック用
    Dim JuhukukabeMaisu1 As Integer = 0 '重複している壁の枚数
    Dim JuhukukabeMaisu2 As Integer = 0 '重複している壁の枚数
    Dim JuhukukabeMaisu3 As Integer = 0 '重複している壁の枚数
    Dim KakudaiKaisu As Integer = 0 '拡大する時の数のカウント
    Dim KabeSenyoChk As Boolean = False '壁選択

    'ナンセンス
    Dim MMKai As Integer = 0
    Dim MMSyuturyokuChk As Boolean = False

    Dim HyojiNasiChk As Boolean = False '表示無しチェック

    ''' <summary>
    ''' Field initializers above have already run when InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Form is disposed even if disposing the container throws.
        Try
            ' When disposing is False, managed components are left alone and only the base cleanup
            ' runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

End Class
