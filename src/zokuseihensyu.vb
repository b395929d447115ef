Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class zokuseihensyu
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ListBox7 As System.Windows.Forms.ListBox

    ''' <summary>
    ''' Class-level Dim fields are Private to this form. Object arrays stay Nothing until assigned
    ''' or ReDim'ed, so indexing one before that throws NullReferenceException.
    ''' </summary>
    ''' <summary>
    ''' Object fields start as Nothing. Any conversion of them to a number or string happens at run
    ''' time, so a wrongly typed value shows up only when that code runs.
    ''' </summary>
    Dim kaberitu As Object
    Dim SentakukabeBango As Object
    Dim WorkNO As Object
    Dim YukaRitu As Object
    Dim YukaRitu1 As Object
    ''' <summary>
    ''' Boolean fields start as False until code sets them.
    ''' </summary>
    Dim SyuryoChk As Boolean
    Dim KabeKobaiXY As Object
    Dim KabeKobaiX As Object
    Dim KabeKobaiY As Object
    Dim TokuKabeNo As Object
    Dim Dfkijunten As Object
    Dim YukaHojosenChk As Boolean
    Dim WHasiraHaba As Object
    Dim WHasiraZaisyu As Object
    Dim WSanteiX As Object
    Dim WSanteiY As Object
    Dim WKabeAtuX As Object
    Dim WKabeAtuY As Object
    Dim WHutanHabaX As Object
    Dim WHutanHabaY As Object
    Dim SeisinHyojiChk As Boolean
    ''' <summary>
    ''' This is a two-dimensional array. ReDim Preserve can resize only its last dimension. Changing
    ''' the first dimension needs a plain ReDim, which discards the contents.
    ''' </summary>
    ''' <summary>
    ''' Graphics holds an unmanaged GDI+ handle and implements IDisposable. Keeping it in a field
    ''' makes it outlive any single method, and drawing through it fails once the surface it came
    ''' from is gone.
    ''' </summary>
    Dim gZO As System.Drawing.Graphics
    ''' <summary>
    ''' Integer fields start at 0. Dividing by a zero size with \ or Mod raises
    ''' DivideByZeroException. With / it yields Infinity or NaN and no error.
    ''' </summary>
    Dim wZO As Integer
    Dim hZO As Integer
    Dim fileNO As Integer
    Dim KabeMojiChk2 As Boolean
End Class
