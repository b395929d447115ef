' Declares a Windows Forms form whose constructor builds its controls and whose Dispose override
' releases the designer's component container before the base form is torn down. It also holds a
' large block of instance fields: counters, flags, offsets, Double working values and fixed-size
' arrays. This state lives for the form's lifetime and is reset only by creating a new instance.
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class insatu
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose. When disposing is False, as
            ' from a finalizer, managed objects may already be gone and are not touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this sits in Finally, the base form is disposed even if releasing the
            ' component container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Fields declared with an initializer start at that value. The others take the type default:
    ''' 0, False or Nothing.
    ''' </summary>
    Dim PPP As Integer = 0

    Dim InjiBasho As Single = 0

    Dim HutatabiChk As Boolean

    Dim MokujiPageNo As Integer = 0
    Dim MokujiPageNo2 As Integer = 0

    ''' <summary>
    ''' This initializer runs when the instance is created, before InitializeComponent in the
    ''' constructor body. The path comes back with a trailing directory separator, so a file name
    ''' can be appended directly.
    ''' </summary>
    Dim TempPath As String = System.IO.Path.GetTempPath

    Dim fileNO As Integer
    Dim Pcount As Integer = 0
    Dim JikuHyojiP As Integer
    Dim PageChk As Boolean

    ''' <summary>
    ''' Fields declared without an As clause here and below are typed Object.
    ''' </summary>
    Dim YukaMensekiKai

    ''' <summary>
    ''' A VB array bound is the upper index, so each of these arrays has four elements, indexed 0 to
    ''' 3.
    ''' </summary>
    Dim JusinKento(3) As Boolean
    Dim JusinKentoGen(3) As Boolean

    Dim IsPrint As Boolean = False
    Dim HDprint As Integer
    Dim P2T

    Dim INSATUNO As Integer

    Dim INSATUHOKO As Integer
    Dim INSATUKURUKAESI As Integer

    ''' <summary>
    ''' Icont starts at 1, unlike the zero-initialised counters around it.
    ''' </summary>
    Dim Icont As Integer = 1
    Dim MMkai As Integer
    Dim PrnSentaku As Boolean
    Dim KyusiChk As Boolean
    Dim A3siyoChk As Boolean

    Dim TyokuPrnSettei As Boolean
    Dim TyokuPrnSetteiKakuninChk As Boolean

    Dim PrWidth As Integer

    Dim PrHeight As Integer

    Dim PrOffsetX As Integer
    Dim PrOffsetY As Integer
    Dim PrinBusu
    Dim Pbairitu

    ''' <summary>
    ''' Two-dimensional Object array of 4 by 2 elements.
    ''' </summary>
    Dim YukaZahyo(3, 1)

    Dim InjiTyosei

    ''' <summary>
    ''' Holds 101 entries, indices 0 to 100.
    ''' </summary>
    Dim SyokenPrint(100)
    Dim SyokenPrintCount
    Dim MM As Integer

    Dim PrinterErrChk As Boolean
    Dim PrinterAllChk As Boolean
    Dim PrintChk As Boolean
    Dim PrintSetugoChk As Integer
    Dim PrintSetugo As Integer
    Dim PrintSetugoKaisi As Integer
    Dim PrinterEndChk As Boolean

    Dim ItijiHyoji As Integer
    Dim SujiTakasa1
    Dim SujiTakasa2
    Dim SujiNagasa1
    Dim SujiNagasa2

    Dim JusokuUXcount(3) As Integer
    Dim JusokuDXcount(3) As Integer
    Dim JusokuLYcount(3) As Integer
    Dim JusokuRYcount(3) As Integer
    Dim w1 As String = ""

    Dim InjiLeft As Single
    Dim InjiTop As Single
    Dim InjiWW1 As Single
    Dim InjiWW2 As Single
    Dim InjiWW3 As Single
    Dim InjiWW4 As Single
    Dim InjiWW5 As Single
    Dim PageKento As Integer
    Dim HoulDownChk As Boolean
    Dim MaxLengs
    Dim GridBairituChk As Boolean
    Dim SyuturyokuHoko

    Dim a1 As Double
    Dim b1 As Double
    Dim c1 As Double
    Dim f1 As Double
    Dim g1 As Double
    Dim a2 As Double
    Dim b2 As Double
    Dim c2 As Double
    Dim f2 As Double
    Dim g2 As Double
    ''' <summary>
    ''' Eps and det start at 0.0 like the other Doubles in this block, until code assigns them.
    ''' </summary>
    Dim Eps As Double
    Dim det As Double
    Dim WorkX(1) As Double
    Dim WorkY(1) As Double
    Dim x1 As Double
    Dim y1 As Double
    Dim x2 As Double
    Dim y2 As Double
    Dim x3 As Double
    Dim y3 As Double
    Dim x4 As Double
    Dim y4 As Double

    Dim WWorkX As Double
    Dim WWorkY As Double
    Dim aaaX(5) As Double
    Dim aaaY(5) As Double
    Dim MaxaaaY
    Dim MinaaaY
    Dim NN As Integer
    Dim LL As Integer
    Dim Jusoku1
    Dim jusoku2
    Dim KoyauraChk As Boolean

    Dim HyoBairitu
    Dim TateBairitu
    Dim YokoBairitu
    Dim TateLine
    ''' <summary>
    ''' 21 by 4 elements of Object.
    ''' </summary>
    Dim TairyokuKabeSyurui(20, 3)
    Dim TairyokuKabeSyuruiCount
    Dim Menzai6Bairitu(2, 4)
    Dim PrintMaisu As Integer

    Dim PageKiroku(30)

    Dim TatemonoHanteiHouhouX(9)
    Dim TatemonoHanteiHouhouY(9)
    Dim S_TatemonoHanteiHouhouX(9)
    Dim S_TatemonoHanteiHouhouY(9)
    Dim HokoChk As Boolean
    Dim Abcde(1)
    Dim Bcde(14, 5)

    Dim KabeSiyoON1 As Boolean
    Dim KabeSiyoON2 As Boolean

    Dim KanamonoHeimenKara As Boolean


    Dim DanX(3, 1)
    Dim DanY(3, 1)

    Dim Danper1PrChk As Boolean
    Dim Danper2PrChk As Boolean
    Dim KanaHyojiDesu

    Dim W As String = ""

    Dim PrintkakuninChk1 As Integer
    Dim PrintkakuninChk2 As Integer
    Dim PrintkakuninChk3 As Integer
    Dim PrintkakuninChk4 As Integer
    Dim PrintkakuninChk5 As Integer
    Dim PrintkakuninChk6 As Integer
    Dim PrintkakuninChk7 As Integer
    Dim PrintkakuninChk8 As Integer
    Dim PrintkakuninChk9 As Integer
    Dim PrintkakuninChk0 As Integer

    Dim Siyoban5 As String

    Dim GroupBox2EnablChk As Boolean = True
    ''' <summary>
    ''' These are Object fields holding a boxed Integer 0, not Double or Single.
    ''' </summary>
    Dim YYTori As Object = 0
    Dim XXTori As Object = 0

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
