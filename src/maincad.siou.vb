Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    '独立柱の耐力（DokurituHasiraTairyoku,DokurituHasiraTairyoku2）
    Dim ZHasiraHaba, ZHasiraZaisyu, ZKabeAtu, ZHutanHaba As Object
    ''' <summary>
    ''' One As clause types all four names as Double, so each starts at 0.
    ''' </summary>
    Dim ZKijunTairyoku, ZSanteiTairyoku, ZKijunGosei, ZSanteiGosei As Double

    '斜め壁（NanameKabeSantei1,11,12）
    Dim CadNoChk As Integer
    Dim SyahenX, SyahenY, SyahenXcos, SyahenYcos As Double

    '制震金具の個数
    Dim KanaguKazu As Integer

    'ファイル保存確認
    Dim HozonkakuninChk0, HozonkakuninChk1, HozonkakuninChk2, HozonkakuninChk3, HozonkakuninChk4 As Integer
    ''' <summary>
    ''' With the line above, these ten Integer fields start at 0. The export routine resets them,
    ''' sets each to a fixed value in its licence branches, and writes nothing unless all ten hold
    ''' those values.
    ''' </summary>
    Dim HozonkakuninChk5, HozonkakuninChk6, HozonkakuninChk7, HozonkakuninChk8, HozonkakuninChk9 As Integer

    '作図
    Dim gSH As System.Drawing.Graphics
    Dim ptTotyu, ptHukusya1, ptHukusya2 As System.Drawing.Point
    Dim DfJiku As Integer
    Dim SujikaiHoko As Integer
    ''' <summary>
    ''' No As clause is given, so the field is typed Object.
    ''' </summary>
    Dim XWX
    Dim TanTenChk As Boolean
    Dim ReHukusyaChk As Boolean
    Dim GamenSaihyojiChk As Boolean
    Dim KaidanChk As Integer
    Dim TaPointChk As Integer
    Dim Word2 As String
    Dim KanrenFileName As String
    Dim _tabPageManager As Module1.TabPageManager

    'DXF
    Private dMojiH As Object
    Private dKaigyo1 As Object
    Private dKaigyo2 As Object
    Private dKaigyo3 As Object

    'CadDataの列
    Enum siou
        x1 = 1
        y1 = 2
        x2 = 3
        y2 = 4
        dan = 12
    End Enum
End Class
