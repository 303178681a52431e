' Declares the controls, helper objects and per-instance state of the YK1I04F entry form, and
' supplies its constructor and disposal. The helper objects and the fields that have initializers
' are created when an instance is constructed, before the constructor body calls
' InitializeComponent to build the controls. Arrays and strings without initializers start as
' Nothing and must be assigned before use. Disposal releases the component container first and
' then the base form.
Imports YK1I04.Module1
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class YK1I04F
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are declared WithEvents, so any handler bound with a Handles clause is attached
    ''' or detached automatically whenever the field is given a different control.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text_GyoNo As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Text_kaku As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Labe_Memo As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Labe_Kou_azu As System.Windows.Forms.Label
    Friend WithEvents Labe_KaiYMD As System.Windows.Forms.Label
    Friend WithEvents Labe_Yokin As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Labe_Sasihiki As System.Windows.Forms.Label
    Friend WithEvents DataGridViewEX2 As OrgUCDataGridViewEX.DataGridViewEX
    Friend WithEvents Text_KeiYakuNo As System.Windows.Forms.TextBox
    Friend WithEvents Labe_KasiKbnNm As System.Windows.Forms.Label
    Friend WithEvents Text_KashiKbn As System.Windows.Forms.TextBox
    Friend WithEvents Text_KeiYakuShyaNo As System.Windows.Forms.TextBox
    Friend WithEvents Labe_Name As System.Windows.Forms.Label
    Friend WithEvents Text_BukenCD As System.Windows.Forms.TextBox
    Friend WithEvents Labe_BukenNM As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Text_DD As System.Windows.Forms.TextBox
    Friend WithEvents Text_MM As System.Windows.Forms.TextBox
    Friend WithEvents Text_YY As System.Windows.Forms.TextBox
    Friend WithEvents Labe_RekiNM As System.Windows.Forms.Label
    Friend WithEvents DataGridViewEXA1 As OrgUCDataGridViewEXA.DataGridViewEXA
    Friend WithEvents Label_Goukei As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label_17 As System.Windows.Forms.Label
    Friend WithEvents Label_Tyousyu As System.Windows.Forms.Label
    Friend WithEvents Label_Siharai As System.Windows.Forms.Label

    'クラスのインスタンス作成
    Dim SysErrRog As New GarneNo.ClassErrRog
    ''' <summary>
    ''' Each helper is a field initializer, so it exists for the whole life of this form instance,
    ''' even before the controls are built.
    ''' </summary>
    Dim Iniset As New GarneNo.ClassIni
    Dim clsNomal As New GarneNo.ClassChraTxt
    Dim clsNum As New GarneNo.ClassNumTxt
    Dim claComb As New GarneNo.ClassComboTxt
    Dim MstRead As New GarneNo.ClassDbIndxMSTRead
    Dim MltRead As New GarneNo.ClassDbIndxMltRade
    Dim MstIO As New GarneNo.ClassDbIndxMSTKou
    Dim MltIO As New GarneNo.ClassDbIndxMltKou
    Dim OrgFormat As New GarneNo.ClassFormat
    Dim OrgMsgBox As New GarneNo.ClassMsgBox
    Dim DspYMDHMS As New GarneNo.ClassDspDateTime
    Dim DspGridSet As New GarneNo.ClassOrgGridSet
    Dim GaidoSet As New GaidoDsp.GaidoSetProc
    Dim Grd_Dsp_No As String  '実DataGridViewのコントロール名
    '定数
    Dim INI_FILE As String = "COMMON.INI"
    ''' <summary>
    ''' PG_ID and PG_NAME are plain instance fields, not Const, despite the heading above them, so
    ''' code can reassign them.
    ''' </summary>
    Dim PG_ID As String = "YK1I04"
    Dim PG_NAME As String = "精算入力"
    ''' <summary>
    ''' DB_KBN and DB_SET have no initializer and stay Nothing until assigned.
    ''' </summary>
    Dim DB_KBN As String
    Dim DB_SET As String
    '--操作ログ用
    Dim UP_YMD_TIME As DateTime = DateTime.Now '更新日時
    Dim UP_YMD As String                  '更新日(yyyymmdd)
    Dim UP_TIME As String                 '更新時刻(hhmmss)
    ''' <summary>
    ''' Upd_Mod starts as an empty string rather than Nothing, so string methods can be called on it
    ''' before any mode is set.
    ''' </summary>
    Dim Upd_Mod As String = ""            '更新モード
    '変数
    '----西暦変換用
    Dim Wareki_NM As String        '元号
    Dim Wareki_Sta_yy As Integer   '西暦
    Dim WK_Dsp_AREA As String      'Grid用Area
    ''' <summary>
    ''' Sys_date starts as the construction moment and only takes on the meaning in its comment once
    ''' code assigns it.
    ''' </summary>
    Dim Sys_date As DateTime = DateTime.Now   '契約年月日の前日
    '-----他画面より受領する値
    Dim Ohnar_r() As String       'MAIN画面の指定行
    Dim SysCon_r() As String      'システム管理マスターレコード
    Dim read_T_Hed() As String
    Dim Kei_Seiyy As Integer     '契約年（西暦）
    Dim Sei_YMD As String       '請求年月
    Dim Azu_Kin As Double = 0     '預かり金
    Dim Rec_Del_YMD As String   '行の直前（削除）の年月
    Dim Rec_Upd_YMD As String   '行の更新年月日 
    Dim Rec_Min_YMD As String   '行の更新年月日C 最小
    ''' <summary>
    ''' The upper bound is 100, so the array holds 101 strings at indices 0 through 100, each
    ''' Nothing until set. Index 101 or above raises IndexOutOfRangeException.
    ''' </summary>
    Dim Rec_Upd_Sagaku(100) As String
    '----選択行
    Dim colNo As Int32 'クリックしたセルの列インデックス
    ''' <summary>
    ''' colNo and rowNo both default to 0, which is also a valid first cell index, so 0 alone does
    ''' not show that no cell has been clicked.
    ''' </summary>
    Dim rowNo As Int32 'クリックしたセルの行インデックス
    '■コントロール
    Dim TextEditCtrl As DataGridViewTextBoxEditingControl
    ''' <summary>
    ''' These switches are Strings, not Booleans, and start as Nothing.
    ''' </summary>
    Dim Key_Up_Sw As String      'キーアップのフラグ
    Dim Key_Dwn_Sw As String       'キーダウンのフラグ
    Dim Key_F9_Sw As String       'キーF9のフラグ
    Dim Tintai_Keiyaku_No As String   '賃貸の契約NO
    Dim Kosin_Kaisu As String         '今の更新回数

    ''' <summary>
    ''' Controls declared above stay Nothing until InitializeComponent runs, so none may be touched
    ''' before this call; the GarneNo instances from field initializers already exist here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs even if disposing the container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True) and only
            ' if it was created. During finalization other managed objects may already be
            ' collected, so they are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
