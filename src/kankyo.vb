' Declares a Windows Forms form for the Windows Forms designer and holds its controls as Friend
' WithEvents fields: group boxes, radio buttons, check boxes, text boxes, labels, buttons and a
' tooltip. Because the fields are WithEvents, handlers declared with Handles clauses on this class
' can bind to them, and Friend access lets code anywhere in the same assembly read or set them.
' Partial allows this class's members to be split across several declarations. After the controls,
' the class keeps a few private state fields: a tab page manager, four untyped values, three flags
' and an integer count.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class kankyo
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to any WithEvents field detaches Handles-bound handlers from the old
    ''' instance and attaches them to the new one, so replacing a control at run time keeps its
    ''' events wired.
    ''' </summary>
    Friend WithEvents GroupBox25 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio日付印刷 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio日時印刷 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox32 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Text壁内法１階 As System.Windows.Forms.TextBox
    Friend WithEvents Text壁内法２階 As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Text壁内法３階 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox34 As System.Windows.Forms.GroupBox
    Friend WithEvents Check精密劣化低減 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox37 As System.Windows.Forms.GroupBox
    Friend WithEvents Check精算法表31 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox77 As System.Windows.Forms.GroupBox
    Friend WithEvents Check斜め表示 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Text制震分割 As System.Windows.Forms.TextBox
    Friend WithEvents Text制震幅 As System.Windows.Forms.TextBox
    Friend WithEvents Text制震高 As System.Windows.Forms.TextBox
    Friend WithEvents Text制震基点 As System.Windows.Forms.TextBox
    Friend WithEvents Button関連付解除 As System.Windows.Forms.Button
    Friend WithEvents CheckＹ方向表示 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox39 As System.Windows.Forms.GroupBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Check保存方法変更 As System.Windows.Forms.CheckBox
    Friend WithEvents Check保存方式変更 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox79 As System.Windows.Forms.GroupBox
    Friend WithEvents サブパネル表示Check As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox80 As System.Windows.Forms.GroupBox
    Friend WithEvents Check室名リスト行間 As System.Windows.Forms.CheckBox
    Friend WithEvents Radio文字6 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio文字4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio文字5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio文字3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox81 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio表示5 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示3 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示2 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio表示1 As System.Windows.Forms.RadioButton
    Friend WithEvents Check視認性向上 As System.Windows.Forms.CheckBox
    Friend WithEvents Check壁倍率３位 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox40 As System.Windows.Forms.GroupBox
    Friend WithEvents Check壁長桁数変更 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckFile保存方法 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' One ToolTip component can supply tip text for any number of controls on the form, each set
    ''' through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button金物等Def As System.Windows.Forms.Button

    ''' <summary>
    ''' Dim at class level makes this field Private to the form, and it holds Nothing until it is
    ''' assigned.
    ''' </summary>
    Dim _tabPageManager As Module1.TabPageManager
    ''' <summary>
    ''' These four fields have no As clause, so each is typed Object and holds Nothing until
    ''' assigned; any value type stored in them is boxed.
    ''' </summary>
    Dim ItiohZoomBaiRitu, DfXJikumei, DfYJikumei, DfSinGenten
    ''' <summary>
    ''' Boolean fields start as False, so this flag and the next two read False until set.
    ''' </summary>
    Dim L1HasiraCHKDF As Boolean
    Dim JidoHozonHenChk As Boolean
    Dim KanSaisyoChk As Boolean
    ''' <summary>
    ''' Starts at 0 until assigned.
    ''' </summary>
    Dim HyojiKaisu As Integer
End Class
