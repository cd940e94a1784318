Option Strict On


Imports System
Imports System.Math
Imports C1.Win.C1FlexGrid 'Grid情報

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field here is declared WithEvents, so a Handles clause in this class is bound
    ''' to whichever object the field holds at the time. Assigning a new item to the field detaches
    ''' the handlers from the old object and attaches them to the new one. Setting the field to
    ''' Nothing leaves those handlers with no source.
    ''' </summary>
    Friend WithEvents DataLst18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataLst19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataLst20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuFit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuKeisanDisp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NumTextBoxD As PCOLCK.NumTextBox
    Friend WithEvents DispSunpou1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DispSunpou2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Grd1 As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents バージョンAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LbDataFile As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menuCopyPict As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuCopyGrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menuRefresh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MesureDistance As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MesureAngle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label404 As System.Windows.Forms.Label
    Friend WithEvents menu_DataFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Kiso_B As PCOLCK.NumTextBox
    Friend WithEvents Kiso_LB As System.Windows.Forms.Label
    Friend WithEvents KisoType_1 As System.Windows.Forms.RadioButton
    Friend WithEvents KisoType_2 As System.Windows.Forms.RadioButton
    Friend WithEvents KisoType_0 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents NumTextBoxA3 As PCOLCK.NumTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

    '//初期処理実行済みフラグ
    Private FirstStepProcess As Boolean

    'リフレッシュ実行フラグ
    Private RefreshFlg As Boolean

    'グリッド行インデックス
    Private SelectColBaseIndex As Integer

    'コンボボックス用アイテム
    Private Combo7_Item As Integer()
    ''' <summary>
    ''' Combo7_Item and Combo7_Keys are separate arrays with no shared length. Each starts as
    ''' Nothing, so reading Length or an element before assignment throws. An index that is valid
    ''' for one array must also be checked against the other.
    ''' </summary>
    Private Combo7_Keys As String()

    'リストアイテム
    Private DataLst As ToolStripMenuItem()

    '制御用
    Private Mototext As Single
    ''' <summary>
    ''' Mototext and LbLow are Single under Option Strict On. Double results, such as those from the
    ''' imported System.Math functions, need an explicit CSng before they can be stored here. That
    ''' conversion keeps only about seven significant digits; for example, 0.1234567891 is stored as
    ''' about 0.1234568.
    ''' </summary>
    Private LbLow As Single

    '---//入力コントロール時の座標系入れ替え用      2018-09-27
    Private DownSw As Boolean
    ''' <summary>
    ''' DownSw starts False, and DownX and DownY start at 0, until first assigned. Integer mouse
    ''' coordinates widen to Single implicitly, so they can be stored here without a cast even under
    ''' Option Strict On.
    ''' </summary>
    Private DownX As Single
    Private DownY As Single

    '---//寸法表示      2018-10-25
    Private ClickX(2) As Single
    ''' <summary>
    ''' ClickX and ClickY hold the last cursor position at index 0 and the clicked points at 1 and 2.
    ''' </summary>
    Private ClickY(2) As Single
    ''' <summary>
    ''' ClickNum starts at 0, and nothing ties it to the array lengths. Any index taken from it must
    ''' stay below the length of both ClickX and ClickY.
    ''' </summary>
    Private ClickNum As Integer
    ''' <summary>
    ''' MesureMode holds Nothing until first assigned. The VB = operator treats Nothing as equal to
    ''' an empty string, but calling a String member such as Length or Trim on it before assignment
    ''' throws a NullReferenceException.
    ''' </summary>
    Private MesureMode As String

End Class
