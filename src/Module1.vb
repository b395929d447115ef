' Declares the program's shared state as module fields: Boolean switches, Integer counters and
' sizes, String fields, late-bound Object scalars, and fixed-bound arrays of Object, Single and
' Point. Public members of a VB module are shared and can be reached by unqualified name anywhere
' in the project. Every reader and writer therefore works on the same single copy, and the order
' in which callers assign and read these fields decides what each one sees. Arrays declared with a
' bound are created together with the module, and their upper bound is inclusive. Fields without
' an initializer start at their type default: False, 0 or Nothing.
Partial Module Module1

    ''' <summary>
    ''' Boolean fields declared without an initializer start False, so anything gated on them stays
    ''' off until some code sets them True.
    ''' </summary>
    Public FileHozonChk As Boolean
    Public KetaHyojiChk As Boolean                    '入力項目の桁数表示の有/無
    ''' <summary>
    ''' These Integer fields start at 0. Integer division with \ by one of them before it is
    ''' assigned throws DivideByZeroException, while / converts to Double and yields Infinity or NaN
    ''' instead.
    ''' </summary>
    Public HyojiKakudairitu As Integer                     '表示画面の拡大・縮小率
    Public HyojiGamenW As Integer                          '表示画面の横幅
    Public HyojiGamenH As Integer                          '表示画面の高さ
    Public KOJIFOLDACount As Integer
    Public SitumeiHyoHaba As Integer
    Public TextSentakuChk As Boolean  '文章ﾌｫｰﾑの選択の有/無
    Public HAYAIMONOGATI As Boolean
    ''' <summary>
    ''' Without an initializer these strings are Nothing, not empty. VB's = "" comparison treats
    ''' Nothing as equal to "", but calling a String method on them before assignment throws
    ''' NullReferenceException.
    ''' </summary>
    Public KanriPCname As String   'ドライブの作成に使うパソコン名
    Public Hostname As String      'ドライブの作成に使うドメイン
    ''' <summary>
    ''' The explicit False matches the Boolean default, so this initializer changes nothing at
    ''' startup.
    ''' </summary>
    Public DokurituHenkoChk As Boolean = False
    ''' <summary>
    ''' An upper bound of 19 gives 20 slots, indices 0 through 19, and each slot starts as Nothing.
    ''' </summary>
    Public KOJIFOLDA(19) As String '保存する元ﾌｫﾙﾀﾞ名の作成
    ''' <summary>
    ''' Unlike the uninitialized strings nearby, this one starts as an empty string, so String
    ''' methods can be called on it at once.
    ''' </summary>
    Public RirekiName As String = ""
    Public KidoTime As String        '起動時間
    Public KIdoDate As String        '起動時間
    Public YomikomiFileName As String

    Public GyokanChk As Boolean = False  '魚眼チェックマークの有無
    Public UtiwakeYukaSiyoChk As Boolean = False  '内訳床使用を選択した場合、审査表を変更する
    Public KaberituSiyoChk As Boolean = False  '内訳床使用を選択した場合、审査表を変更する
    Public SeimituSinKai As Integer = 0
    ''' <summary>
    ''' Six Single values at indices 0 to 5, all 0.0 until assigned.
    ''' </summary>
    Public TyokkaZahyo(5) As Single
    ''' <summary>
    ''' As with the other Object arrays here, elements are late-bound: they can hold any type, start
    ''' as Nothing, and are converted at run time where they are used.
    ''' </summary>
    Public UtinoriKabeTaka(3) As Object
    ''' <summary>
    ''' Two-dimensional bounds (1, 2) give 2 rows by 3 columns, 6 cells.
    ''' </summary>
    Public MukaikoKabeRitu(1, 2) As Object
    Public MukaikoKabeYoNagasa(1, 5) As Object
    Public KataSujiHonsu(3) As Object
    Public SetugoKekkaGamen(4) As Object
    Public SankozuGamen(1) As Object
    Public SankozuGamen2(2) As Object
    ''' <summary>
    ''' Bounds (12, 1) give 13 rows of 2 columns, 26 cells.
    ''' </summary>
    Public KoFormSettei(12, 1) As Object
    Public HDhyojiChk(5) As Object
    ''' <summary>
    ''' Fixed at 31 slots (0 to 30); storing at index 31 or above throws IndexOutOfRangeException.
    ''' </summary>
    Public SutiNyurokuData(30) As Object
    Public SutiNyurokuZahyo(3, 1) As Object
    Public Situmei As String
    Public Situmei1 As String
    Public Situmei2 As String
    Public SitumeiHyoji As Object
    Public SitumeiHyoji1 As Object
    Public YukaZokuSei As Object
    Public TbgWbb As Integer
    Public TbgWbc As String = "55"
    Public abjTaPw As String = "PASSWORD_PLACEHOLDER"

    Public SubPaneiHyoji As Boolean

    Public KeisanNo1 As Integer
    Public KeisanNo2 As Integer

    Public RG1REED As String
    Public RG2REED As String
    Public RG3REED As String
    Public RG4REED As String

    Public FozonHenkoChk As Boolean
    Public FozonHenkoChk2 As Boolean
    Public KabeSujiHoseiChk As Boolean
    Public KaikokabeKeisanChk As Boolean
    Public KihonFolder As String

    Public NanameMojiHyojiChk As Boolean
    Public YkabeMojiHyojiChk As Boolean
    Public RekkaTeigenChk As Boolean                    '連層耐震壁の応力の上限を押さえない場合false 押さえる場合true
    Public RekkaHokyoChk As Boolean
    Public DataSeiriChk As Boolean
    Public SonotaTrykChk As Boolean

    ''' <summary>
    ''' In VB.NET a comma list ending in one As clause gives that type to every name, so both fields
    ''' here are Object, not only the last.
    ''' </summary>
    Public KaikoKijunTairyoku, TaityokuRitu As Object
    Public TaikenbanChk As Boolean                      '耐研版、平成13年国総研版の選択。 耐研版の時はTrue、国総研版の時はfalse
    ''' <summary>
    ''' Declared As Object, so it holds Nothing until assigned; converting Nothing to Boolean, as a
    ''' late-bound If test does, yields False, the same as the no-surcharge setting.
    ''' </summary>
    Public KaikoKijunTairyokuChk As Object               '開口部が壁に1/3を超える場合の割増計算の有無（割増する場合True、割増しない場合false)
    Public SetugoHeimenChk As Object   '接合部の平面で検討するか立面で検討するか（立面で検討する場合はtrue、平面で検討する場合はfalse)
    Public KeijoWarimasiChk As Object  '面積での割増を採用するか長さでの割増を採用するか（面積で採用する場合はtrue、長さで採用する場合はfalse)
    Public SuiheiyukaNo As Integer

    Public KisoSiyoPrnChk As Object

    Public GetTempChk As Boolean
    Public MsgHelpChk As Object
    Public GoPrnChk As Boolean
    Public TatamiMai As Object

    Public FormNameChk As Boolean        '画面名取得のチェック
    Public YukamensekiKoryoChk As Boolean

    Public HeikoBChk As Boolean
    Public KaitenChk As Boolean        '開口部の回転のチェック
    Public HooiKaiten As Object        '方位と開口部の回転
    Public SutiNyurokuDataCount As Integer
    Public KabeHotomeChk As Boolean
    Public KabeIroChk As Boolean
    Public KabeSiyoHyoji As Object
    Public KaisyuHyojiChk As Boolean
    Public KaisyuHyojiNO As Object
    Public TyokuYukaMensekiChk As Boolean                 '入力壁と直交する床面積
    Public TyokuKaberituMensekiChk As Boolean             '入力壁と直交する壁率用床面積
    Public HituyouTairyokuChk As Boolean                  '必要耐力の表示
    Public SindanNaiyoChk As Object         '審査表への柱使用状況の記入の可・不可選択

    Public BalPriChk As Boolean       '梁束から審査表にリストを印刷する場合高不足量（true）、所要壁量（false)

    Public FileChk, SubFileChk As Object
    Public KisoSiyoHenkoChk As Object
    Public ZokuHenkoChk As Boolean
    Public DFJokaiChk As Boolean
    Public JokaiChk1 As Boolean
    Public JokaiChk2 As Boolean
    Public DFGaisyuChk As Boolean

    ''' <summary>
    ''' All three names take the trailing As Boolean and start False.
    ''' </summary>
    Public Renkabe, DFRenkabe, DFRenkabeMoto As Boolean

    Public SumSyahen As Object

    Public HaspChkHoho As Object
    Public HaspDojiSyuryoChk As Boolean '配置の時の同時終了チェック
    Public USBumuChk As Boolean       'USBの有無チェック

    Public USBID As Object

    Public KakuMensekiKeisan As Boolean
    Public TairyokuKeisan As Object
    Public RyakuHituyoTairyoku As Boolean
    Public HokokusyoBango As Object

    Public TaiShindan, TaiShindanKOHO, KisoBunRui As Object
    Public WKisoBunRui As Object
    Public WWKisoBunRui As Object

    Public JisinTiikiKeisu As Object
    Public JisinTiikiKeisuButton As Object

    Public Kouzoutai As Single '壁の長さ、壁の存在位置入力の場合に使用
    Public WKabeTiryoku, WKabeNagasa, WSetugoNo, WKaikoHaba, WKaikoBetu, WRekaNo As Object
    Public WSetugoTeigen, WRekaTeigen, WKaikoTeigen As Object
    Public WWKaikoHaba, WWKaikoBetu, WWRekaNo, WWKaisu As Object
    Public W2SetugoNo, W2RekaNo, W2KaikoHaba, W2KaikoBetu, W2KisoBunRui As Object
    Public WWWRekaTeigen As Object
    Public TasetuTiku As Object

    Public WYukaSiyo As Object
    Public WYukaSiyoHukinuke As Boolean
    Public HiutiSeinoMCount As Integer

    Public SekisetuHukasa, SekisetuTairyoku, SekisetuTuika As Object
    Public SekisetuTaniJ, SekisetuYane, SekisetuNoki, SekisetuJisin As Object
    Public SaikoTakasa As Object

    ''' <summary>
    ''' 67 slots, indices 0 to 66.
    ''' </summary>
    Public Sekoreikaju(66) As Object
    Public ToriSinHen As String = ""

    Public abcTaPw As String = ("PASSWORD_PLACEHOLDER")

    ''' <summary>
    ''' Each name on this line is a separate Object array of 4 elements, indices 0 to 3.
    ''' </summary>
    Public TyokuYukaMenseki(3), TyokuBalMenseki(3), TyokuKoyaMenseki(3), TyokuOHMenseki(3) As Object
    Public TyokuPochMenseki(3), TyokuHukiMenseki(3), TyokuKoryoMenseki(3), TyokuKoryoHoseiMenseki(3) As Object
    Public TyokuSinseiMenseki(3) As Object

    Public abkTaPw As String = ("PASSWORD_PLACEHOLDER")

    ''' <summary>
    ''' Declared As Single, so these ten arrays start filled with 0 rather than Nothing, and
    ''' arithmetic on them needs no late-bound conversion.
    ''' </summary>
    Public SumYukaMensekiB(3), SumHukiMenseki(3), SumBalMenseki(3), SumOHMenseki(3), SumPochMenseki(3), SumKoyauraMenseki(3), SumKoyauraSakujoMenseki(3), SumKoryoMenseki(3), SumKoryoHoseiMenseki(3), SumSinseiMenseki(3) As Single

    ''' <summary>
    ''' Bounds (3, 3) give 16 cells.
    ''' </summary>
    Public MaxKaberituMenseki(3, 3) As Object

    Public KabeSiyoHenkoChk(3) As Object
    Public ZoGenChi(2) As Object
    Public Siyoban As String
    Public GaisyuChk(3) As Boolean
    Public RenkabeDATAChk(10) As Object
    Public abdTaPw As String = ("PASSWORD_PLACEHOLDER")
    Public SumKakuMenseki(3, 9) As Object
    Public SyokiGoseiTeigen(3, 3) As Object
    ''' <summary>
    ''' 40 rows by 18 columns, 720 cells.
    ''' </summary>
    Public KabeYoso(39, 17) As Object
    ''' <summary>
    ''' 501 slots, indices 0 to 500.
    ''' </summary>
    Public EhimeSyosiki(500) As Object

    Public abeTaPw As String = ("PASSWORD_PLACEHOLDER")
    Public HashiraTeigen(40) As Object

    Public Kanamono(10) As String

    Public drawFlag As Boolean = False  '描画するかどうか　True:描画する False:描画しない
    ''' <summary>
    ''' System.Drawing.Point is a structure, so all 101 elements exist at once as (0, 0) rather than
    ''' Nothing.
    ''' </summary>
    Public ptSakuzu(100) As System.Drawing.Point

    Public WWSetugoNo(3), OsetHiuti(1), DumperKasyo(1, 3) As Object
    Public KoyauraMenseki(3) As Object, MaxKoyaTakasa(3), HaitiTeigenX(3), HaitiTeigenY(3) As Object
    Public FepHensinX(3), FepHensinY(3), FefYukaX(3), FefYukaY(3), FeeeX(3), FeeeY(3) As Object
    Public Yukabairitu(3, 4) As Object
    Public YukaSeinoM1(3, 20), YukaSeinoM2(3, 20), YukaSeinoM3(3, 20) As Object
    Public HiutiSeinoM1(3, 20), HiutiSeinoM2(3, 10), HiutiSeinoM3(3, 10) As Object
    Public YukaSyuturyokuData1(100, 9), YukaSyuturyokuData2(100, 9), YukaSyuturyokuData3(100, 9), YukaMaisu(3) As Object
    Public KoyauraSakujoMenseki(3) As Object
    ''' <summary>
    ''' Each of these six arrays is 201 by 51, or 10,251 Object cells, so this line alone allocates
    ''' 61,506 element slots with the module.
    ''' </summary>
    Public KabeSyuturyokuData1X(200, 50), KabeSyuturyokuData1Y(200, 50), KabeSyuturyokuData2X(200, 50), KabeSyuturyokuData2Y(200, 50), KabeSyuturyokuData3X(200, 50), KabeSyuturyokuData3Y(200, 50) As Object
    Public KabeMaisuDataX(3), KabeMaisuDataY(3) As Object
    ''' <summary>
    ''' The type changes partway through the line: the four SumKabeNejiri arrays take As Object from
    ''' the first clause, while the four DanryokuHankei arrays after it are Single and start at 0.
    ''' </summary>
    Public SumKabeNejiriX(3), SumKabeNejiriY(3), SumKabeNejiriXK(3), SumKabeNejiriYK(3) As Object, DanryokuHankeiX(3), DanryokuHankeiY(3), DanryokuHankeiXK(3), DanryokuHankeiYK(3) As Single
    Public SumKabeKryoriX(3), SumKabeKryoriY(3), SumKabeKryoriXK(3), SumKabeKryoriYK(3), HensinKyoriX(3), HensinKyoriY(3), HensinKyoriXK(3), HensinKyoriYK(3), HensinRituX(3), HensinRituY(3), HensinRituXK(3), HensinRituYK(3) As Object
    Public KyoyoHensinKyoriX(3), KyoyoHensinKyoriY(3), KyoyoHensinKyoriXK(3), KyoyoHensinKyoriYK(3), SumYukaMensekiSub(3) As Object
    Public JusinXSub(3), JusinYSub(3), SumNXSub(3), SumNYSub(3), SumYukaMensekiDSub(3), SumNXDSub(3), SumNYDSub(3) As Object
    Public SumYukaMenseki(3), SumKoyaBalMenseki(3), SumNX(3), SumNY(3), SumKabeRyoX(3), SumKabeRyoY(3), SumKabeRyoXK(3), SumKabeRyoYK(3), HanteiKabeRyoXK(3), HanteiKabeRyoYK(3), SumHasiraRyoX(3), SumHasiraRyoY(3), SumHasiraRyoXK(3), SumHasiraRyoYK(3), SumZatuKabeRyoX(3), SumZatuKabeRyoY(3), SumZatuKabeRyoXK(3), SumZatuKabeRyoYK(3), SumKabeRyoX1(3), SumKabeRyoY1(3), SumKabeRyoXK1(3), SumKabeRyoYK1(3), JusinX(3), JusinY(3) As Object
    ''' <summary>
    ''' HituyoTK has bound 6 and so 7 elements, while its neighbours have bound 3; loops over it
    ''' need their own limit, since UBound(HituyoTK) is 6 and UBound(HituyoTairyoku) is 3.
    ''' </summary>
    Public HituyoTairyoku(3), HituyoTAK(3), HituyoTK(6) As Single
    Public TanpenWarimasi(3), DfTanpenWarimasi(3), DfTanpenWarimasi2(3), TKHituyoTAK(3), GosinX(3), GosinY(3), GosinXK(3), GosinYK(3), Komoku(19) As Object
    Public SonotaJisinRyoku(3, 2), HoseiSonotaJisinRyoku(3, 2) As Object
    Public SonotaJisinRyoku31(3, 2), HoseiSonotaJisinRyoku31(3, 2) As Object

    Public JusokuData(200, 10) As Object
    Public TakakuX(100), TakakuY(100) As Object
    Public TakakuMenseki(3, 3), JusokuTakakuMenseki(3, 3), MaxTakakuMenseki(3, 3), JusikuKoyaMenseki(3, 3), JusikuKoyaMensekiTA1(3, 3), JusikuKoyaMensekiTA2(3, 3), JusikuBalMenseki(3, 3), JusikuKaiMenseki1(1, 3), JusikuKaiMenseki2(1, 3) As Object
    Public SumKabe1P4X(3, 1), SumKabe1P4Y(3, 1), HituyoKabe1P4X(3, 1), HituyoKabe1P4Y(3, 1), JusokuRituX(3, 1), JusokuRituY(3, 1), JusokuKabeRitu(3, 1) As Object
    Public KabeJusokuData1UX(100, 3), KabeJusokuData1DX(100, 3), KabeJusokuData1LY(100, 3), KabeJusokuData1RY(100, 3) As Object
    Public KabeJusokuData2UX(100, 3), KabeJusokuData2DX(100, 3), KabeJusokuData2LY(100, 3), KabeJusokuData2RY(100, 3) As Object
    Public KabeJusokuData3UX(100, 3), KabeJusokuData3DX(100, 3), KabeJusokuData3LY(100, 3), KabeJusokuData3RY(100, 3) As Object
    ''' <summary>
    ''' 54 rows by 30 columns, 1,620 cells in each array.
    ''' </summary>
    Public KenkokuSetugo1(53, 29), KenkokuSetugo2(53, 29) As Object
    Public MaxWidthX1(3), MaxWidthX2(3), MaxWidthY1(3), MaxWidthY2(3) As Object
    Public Time_PASSWORD(3) As Object
    ''' <summary>
    ''' Both counts are Integer and start at 0, while the pair of counts declared next is Object and
    ''' starts as Nothing.
    ''' </summary>
    Public JusokuCount, JusokuKobetuCount As Integer
    Public TakakuCount, KenkokuSetugoCount As Object
    Public SetugoSiyoChk As Boolean
    Public SujikaiZusi(10) As Object
    Public TagWbc As String = "PASSWORD_PLACEHOLDER"
    Public SankakuData(100, 2) As Object
    Public abiTaPw As String = "PASSWORD_PLACEHOLDER"
    Public TagWbb As Integer
    ''' <summary>
    ''' 1,001 rows by 39 columns, 39,039 cells, indexed (0 to 1000, 0 to 38).
    ''' </summary>
    Public CadData(1000, 38) As Object
    Public SankakuDataCount As Integer
    Public SankakuDataWX As Single
    Public SankakuDataWY As Single
    ''' <summary>
    ''' All five are Object and start as Nothing.
    ''' </summary>
    Public GenTenSousaX, GenTenSousaY, ScaleHyoji, ZoomBaiRitu, BaiRitu As Object
    '各階壁配置のColorNO名前
    Public KabeColorNO(60) As Object
    Public DfGRIDReg As Object
    Public DfGRID As Object
    Public GRID As Object
    Public GRIDONCHK As Boolean
    Public TdgWbc As String = "51"
    Public abhTaPw As String = "PASSWORD_PLACEHOLDER"
    Public TdgWbb As Integer
    Public GRIDColorUpCHK As Boolean
    Public GridColor As Object
    Public GridBunkatu As Integer
    Public Gosa As Integer
    Public SakuzuGosa As Object
    Public Miman900Chk As Boolean
    Public NanameGosa As Object
    ''' <summary>
    ''' Nine separate flags rather than an array, so code must name each one individually; all start
    ''' False.
    ''' </summary>
    Public Sujikai900MimanChkX1 As Boolean
    Public Sujikai900MimanChkX2 As Boolean
    Public Sujikai900MimanChkX3 As Boolean
    Public Sujikai900MimanChkY1 As Boolean
    Public Sujikai900MimanChkY2 As Boolean
    Public Sujikai900MimanChkY3 As Boolean
    Public Sujikai900MimanChkN1 As Boolean
    Public Sujikai900MimanChkN2 As Boolean
    Public Sujikai900MimanChkN3 As Boolean
    Public KyokaiData(4, 4) As Object
    Public TcgWbb As Integer
    Public TcgWbc As String = "53"
    Public IdoKakuninCHK As Boolean
    Public DATEinsatuCHK, DATEinsatu As Object
    Public abgTaPw As String = "PASSWORD_PLACEHOLDER"
    Public HyojiZahyo As Object
    ''' <summary>
    ''' All four are Integer because the trailing As applies to each name.
    ''' </summary>
    Public WorkKabeLineCount, WorkLineCount, LineCount, KabeCount As Integer
    Public YukaGoseiCount As Integer
    Public SentakuYukaGoseiCount As Integer
    Public YukaKukakuCount As Integer
    Public SentakuYukaKukakuCount As Integer
    Public YukaKukakuHoko As Integer
    Public Kaku4Count As Integer
    Public SentakuKaku4Count As Integer
    Public Kaku3Count As Integer
    Public SentakuKaku3Count As Integer
    ''' <summary>
    ''' All six are Object and start as Nothing.
    ''' </summary>
    Public wxx1, wxx2, wxx3, wyy1, wyy2, wyy3 As Object
    Public WWorkLine As Integer
    Public SinWorkLine As Integer
    Public WWxx1, WWxx2, WWxx3, WWyy1, WWyy2, WWyy3 As Object
    Public KoyaTakasa As Double
    Public TegWbb As Integer
    Public TegWbc As String = "50"
    Public HiutiSiyoBango(20) As Object
    Public YukaSiyoBango(26) As Object
    Public TokuYukaSiyo(4, 1) As Object  '特注床仕様
    Public TyokaHasiraRitu(2), TyokaKabeRituX(2), TyokaKabeRituY(2) As Object
    Public SumiKadoData(101, 10) As Object '隅角部検討
    Public SumiKadoKasyo0(3) As Object
    Public SumiKadoKasyo1(3) As Object
    ''' <summary>
    ''' Explicitly 0. Because scaleFactor is a Double, dividing by it while it is still 0 yields
    ''' Infinity or NaN instead of throwing.
    ''' </summary>
    Public GentenX As Double = 0
    Public GentenY As Double = 0
    Public scaleFactor As Double = 0
    Public SinData(100, 18) As Object
    Public NanameSinData(20, 9) As Object
    Public KanaITIRAN(3, 10) As Object
    ''' <summary>
    ''' Nine Object arrays of 53 by 53, 2,809 cells each.
    ''' </summary>
    Public SetugoKekka1(52, 52), SetugoKekka2(52, 52), Hyo3Kekka1(52, 52), Hyo3Kekka2(52, 52), ToshiHasira(52, 52), SumiHashira1(52, 52), SumiHashira2(52, 52), SetugoSiyo1(52, 52), SetugoSiyo2(52, 52) As Object
    Public GoseiTeigenX(3, 3), GoseiTeigenY(3, 3) As Object
    Public abfTaPw As String = ("PASSWORD_PLACEHOLDER")

    Public HituyoQD(3, 23) As Object
    Public JusokuKabeHantei(3, 1) As Object

    ''' <summary>
    ''' All three are Boolean and start False.
    ''' </summary>
    Public DXF_IdoChk, DXF_HyojiChk, DXF_YomikomiChk As Boolean
    Public DXF_GentenIchi, DxfDataXcount, DxfDataYcount, DxfData1count, DxfData2count, DxfData3count, DxfHasiraHaba, DxfSankakuTeihen, DxfSankakuTakasa, DxfCADType, DxfMojiSu As Object
    ''' <summary>
    ''' Five Object arrays of 1,001 by 10 cells each.
    ''' </summary>
    Public DxfDataX(1000, 9), DxfDataY(1000, 9), DxfData1(1000, 9), DxfData2(1000, 9), DxfData3(1000, 9) As Object
    Public DxfWidthX(1), DxfHeightX(1), DxfWidthY(1), DxfHeightY(1) As Object

    Public SaisyoChk As Boolean
    Public Saisyo1Chk As Boolean
    Public SaisyoScaleChk As Boolean
    ''' <summary>
    ''' Two Boolean arrays of 4 elements, all False at start.
    ''' </summary>
    Public SaisyoHyoji(3), SaisyoHyoji1(3) As Boolean
    Public bDown As Boolean
    Public TansenSakujoChk As Boolean
    Public EriaSerchChk As Boolean
    Public DrawstyleChk As Boolean
    Public ShiftDownChk As Boolean
    Public FromLoadChk As Boolean
    Public IdoHukusyaChk As Boolean
    '図形選択追加
    Public Sankaku, bbChk As Object
    ''' <summary>
    ''' Both Point structures start at (0, 0).
    ''' </summary>
    Public ptStart, ptEnd As System.Drawing.Point
    Public SentakuZumiChk As Boolean
    Public JusokuChk As Boolean
    Public PTypeChk As Integer
    ''' <summary>
    ''' The types are mixed: LLL and MMM are Integer, while L1 to L4 and LCount are Object.
    ''' </summary>
    Public LLL, MMM As Integer, L1, L2, L3, L4, LCount As Object

    ''' <summary>
    ''' The ten names here and the five on the next line are all Boolean and start False.
    ''' </summary>
    Public KeisanKekkaFormChk, SaisyoYomiChk, YomikomiFormChk, KankyoFormChk, DriveFormChk, VersionFormChk, UserFormChk, InsatuFormChk, SekeiFormChk, OffsetFormChk As Boolean
    Public HeikoHukusyaChk, HelpFormChk, ZokuseiHensyuFormChk, ZokuseiHensyu1FormChk, SumiKakuChk As Boolean
    Public FromZokuseiHensyu1 As Integer

    Public HiutiChk, HiutiNO, HiutiSyurui As Object
    Public XTori, YTori, NTori As Object
    Public Oset As Object
    Public CopyMoveChk As Integer

    Public DanperNo, Yhaba, Ytaka, Ykiten, Ybunkatu As Object
    Public DanperName, DanperBairitu, DanperBairitu1 As Object
    Public DanperUMUchk, Danper2UMUchk As Boolean
    Public KekkaFormChk, HariXWidth2, HariYWidth2 As Object
    Public XWidth1(3), XWidth2(3), XWidth3(3), YWidth1(3), YWidth2(3), YWidth3(3) As Object

    Public KabeNyoryokuNO As Object

    Public PrinetSetteiChk As Boolean

    Public JidoHozonChk As Boolean
    Public JidoHozonTime As Object
    Public HozonTime As Object
    ''' <summary>
    ''' All six are String and start as Nothing. Joining one to other text with &amp; treats Nothing
    ''' as empty, so a missing assignment yields only the appended text rather than an error.
    ''' </summary>
    Public DATADRIVE, WallstatDRIVE, DXFDRIVE, WEEDRIVE, T3DATADRIVE, TaihiDRIVE As String
    Public FileName, YomiFileName, FileDXFName, Pinsatu, Pinsatu2, InsatuFont As String
    Public PLeft, PTop As Object
    Public GRIDinsatuCHK As Boolean

    Public HiutiBangoIN, HiutiBangoOUT, HiutiMenseki, HiutiYukaBairitu As Object
    Public YukaNagasa As Object

    Public KyoyoHensinRitu As Object
    Public KyoyoHensinChk As Boolean

    Public Kaisu As Integer
    Public Rf1, Rf2 As Object
    Public SetugoKeisanChk As Boolean = False
    Public E_drive As String
    '当時パスワード
    Public PASSWORD1 As String
    Public PASSWORD3 As String
    Public VERSION As String
    Public VERSIONSUB As String
    Public Datechk As Date
    Public HozonCHK As Boolean   '作業途中でも保存の確認
    Public stuvwxy As Boolean
    Public stuuwxy As Boolean
    Public stuvvxy As Boolean
    Public stuvxxy As Boolean
    Public sttvwxy As Boolean
    Public stuwwxy As Boolean
    Public MenZai As Object
    Public Kaiko As Object
    ''' <summary>
    ''' All seven names are Object.
    ''' </summary>
    Public YukaJuryo, YaneJuryo, JibanSyurui, JibanBairitu, YaneSyurui, Kaidate, YaneSyuruiKaju As Object
    Public Jusoku31Chk As Boolean
    Public YomiChk As Object

    Public KanaKanriCHK As Boolean       '比較表示は１回のみ`99.11.9
    Public NSUJIKAICHK As Boolean
    Public TantyuKeisanCHK As Boolean
    Public L1HasiraCHK As Boolean
    Public TSBairitudataChk As Boolean
    Public TSdataChk1 As Object
    Public TSdataChk2 As Object
    Public TSdataChk3 As Object

    Public DFTSBairitudataChk As Boolean
    Public DFTSdataChk1 As Object
    Public DFTSdataChk2 As Object
    Public DFTSdataChk3 As Object

    Public KanaHyojiCHK, KanaKeisanCHK As Object    '金の為`20/07/15
    Public KabeRyoSanteiCHK As Boolean        '壁量判定済はTrue
    Public YukaMensekiSanteiCHK As Boolean    '床面積判定済はTrue

    Public HyoList1Count, HyoList2Count As Object     '一覧表のデータ数  '判定終了時の処理-退避色の復元のためLOADする為の数値

    Public Sankozu As Object               '参考図の印刷をするか
    Public SankoFormChk As Boolean

    Public GaiyoSetteiCHK As Boolean          '概要書の作成
    Public JuhukuUMUChk As Boolean
    Public JikuHyoji As Integer

    Public ItijiSyuki As Object
    Public Rttt, C0sendanryoku As Object

    Public KabeColor, KabeBairitu As Object

    Public KaberyoSaiKeisanChk As Boolean

    Public SetugoKekkaHyoji As Object
    Public SumiKadoCount As Object
    Public Zoom As Integer               '拡大率

    '表示精密モード用
    Public TairyokuSenUMU(2), HiutiUMU(2), YukaGoseiUMU(2), YukaKukakuUMU(2) As Object

    Public Tiku10NenChk, KonKozoWarimasi As Object
    ''' <summary>
    ''' YukaBango and YukaGoseiBairitu are 4-element Object arrays; HyojunBairitu shares the line
    ''' but is a single Object value.
    ''' </summary>
    Public YukaBango(3), YukaGoseiBairitu(3), HyojunBairitu As Object

    Public NanameKabeUMU As Boolean
    Public YukaJuhukuUMU As Boolean

    Public GenTenSousaCHK As Boolean         'X,Y軸を表示するかどうか`99.12.1
    Public GenTenIDO_AllCHK As Boolean
    ''' <summary>
    ''' Both are Object and start as Nothing.
    ''' </summary>
    Public GentenIDOX, GentenIDOY As Object
    Public GentenIDOChk As Boolean
    Public SinCount As Integer
    Public XSinCount As Integer
    Public YSinCount As Integer
    Public XJikumei As Integer
    Public YJikumei As Integer
    Public JikumeiHoko As Integer
    Public JikumeiSuji As Integer
    Public NanameSinCount As Integer
    Public SinGenten As Integer
    Public SetugoKekkaFormChk As Boolean
    Public SetugoKekkaKeisanCHK As Boolean
    Public SetugoTenX, SetugoTenY As Object
    Public Kijunten As Integer
    Public SanteiKai As Integer

    Public PointStyle As Integer
    Public WorkStyle As Integer
    Public WorkSentakuSyile As Integer
    Public SankakuChk As Integer
    Public KabeBaiHyoji As Integer
    Public KankyoChk As Boolean
    ''' <summary>
    ''' Both start as empty strings rather than Nothing.
    ''' </summary>
    Public KabeKyodo1 As String = ""
    Public KabeKyodo2 As String = ""
    ''' <summary>
    ''' 501 String slots, all Nothing at start; an unset element still compares equal to "" under
    ''' VB's = operator.
    ''' </summary>
    Public KankyoSettei(500) As String

    Public DFSinCount As Integer

    Public KaiHyoji As Integer

    Public FocusCHK As Boolean
    Public ZokuseiHensyuChk As Object
    Public TorisinHenNO As Integer
    Public JikuNameHen As String
End Module
