Option Strict Off
'********************************************************************
'*　機能説明　：残高・収入合計入力　（大家さん）　　　　　　　　　　
'*　　　　　　：遺産相続不動産貸付業　　　　　　　　　　　　　　　
'*------------------------------------------------------------------
Option Explicit On

Imports System.Diagnostics
Imports System
Imports System.Data.SqlClient
Imports System.Math
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.ComponentModel
Imports GarneNo.SanBitFunction
Imports GarneNo.DataBaseFunction
Imports OrgUCDataGridViewEX.DataGridViewEX

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class YK1M08F
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label_Kaikei_MM As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label_Kaikei_YY As System.Windows.Forms.Label
    Friend WithEvents Text_YY As System.Windows.Forms.TextBox
    Friend WithEvents Label_Kaikei_Wareki As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label_Syunyu_Goukei As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Text_Zenki_Azukari As System.Windows.Forms.TextBox
    Friend WithEvents Label_Kaikei_Kikan As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label_Keiyaku_Kikan As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label_Siyousya As System.Windows.Forms.Label
    Friend WithEvents DataGridViewEX1 As OrgUCDataGridViewEX.DataGridViewEX

    'エラーログ書込み用
    Dim SysErrRog As New GarneNo.ClassErrRog
    Dim Iniset As New GarneNo.ClassIni
    '文字
    Dim clsNomal As New GarneNo.ClassChraTxt
    '文字（数字）
    Dim clsNum As New GarneNo.ClassNumTxt
    '文字（コンボ）
    Dim claComb As New GarneNo.ClassComboTxt
    'マスター参照読み込み
    Dim MstRead As New GarneNo.ClassDbIndxMSTRead
    'マスター複数件参照読み込み
    Dim MltRead As New GarneNo.ClassDbIndxMltRade
    'マスター更新処理
    Dim MstIO As New GarneNo.ClassDbIndxMSTKou
    'マスター複数件更新
    Dim MltIO As New GarneNo.ClassDbIndxMltKou
    '書式変換
    Dim OrgFormat As New GarneNo.ClassFormat
    'メッセージBOXの表示
    Dim OrgMsgBox As New GarneNo.ClassMsgBox
    '現在日時
    Dim DspYMDHMS As New GarneNo.ClassDspDateTime
    'グリッド
    Dim DspGridSet As New GarneNo.ClassOrgGridSet
    Dim GaidoSet As New GaidoDsp.GaidoSetProc

    'データーベース区分
    Dim DB_KBN As String
    'データーベース
    Dim DB_SET As String
    '共通INI読み込み配列**********************************************************************************
    'おおな
    Dim Ohnar_r() As String
    'ファイル　暗号化
    Dim SysCon_r() As String
    'INIファイル取得用
    Dim INI_FILE As String = "COMMON.INI"

    '画面ＩＤ
    Dim PG_ID As String = "YK1M08"
    '画面名称
    Dim PG_NAME As String = "残高・収入合計入力"

    'コントロール名称
    Dim Cont_NM As String

    Dim UP_YMD_TIME As Date = System.DateTime.Now
    Dim UP_YMD As String
    Dim UP_TIME As String
    '和暦変換用
    Dim Wareki_NM As String
    Dim Wareki_Sta_yy As Integer
    '作業用Dsp日付.
    Dim WK_Dsp_AREA As String
    'システム　年月日
    Dim Sys_date As Date = System.DateTime.Now
    '契約年度
    Dim Kei_Seiyy As Integer
    '契約の有効開始日参照
    Dim Tbl_DT1_AkiYMD As String = ""
    '契約から
    Dim Keiyaku_To_YYYYMMDD As String
    '対象期間.自)
    Dim F_Kik_YYYYMMDD As String = ""
    '対象期間.至)
    Dim T_Kik_YYYYMMDD As String = ""
    '金融機関コード配列セット用
    Dim KIN_NM_CD(9) As String
    '金融機関名称配列セット用
    Dim KIN_NM(9) As String
    'グリッド表示位置用（1～10）
    Dim DT2_DSP_ITI(9) As String
    '　・更新区分（１：増減を加算　０：増減を減算）
    Dim DT2_ADD_KBN(9) As String
    '　入出金区分は、０：出金、１：入金
    Dim DT2_TUJ_KBN(9) As String
    '項目区分は、０：残高、１：収入、２：支出、３：差引残高（計算処理）
    Dim DT2_KOU_KBN(9) As String
    '金額
    Dim KIN_KIN(9) As Integer
    '契約年度
    Dim SV_KeiYaku_yy As Integer = 0


    'グリッドNo
    Dim Grd_Dsp_No As String
    '契約開始時の月
    Dim Ohner_Kaikei_ST As String
    'アップキー用変数
    Dim Key_Up_Sw As String
    'ダウンキー用変数
    Dim Key_Dwn_Sw As String
    'F9キー用変数
    Dim Key_F9_Sw As String

    Public Sub New()
        MyBase.New()

        'この呼び出しはWindows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
