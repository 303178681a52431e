' Holds the per-instance state of a Windows Forms form: helper objects from the GarneNo and
' GaidoDsp libraries, cached arrays, timestamps, work arrays for grid rows and keyboard flags.
' Every field is created with the form, so its value lasts as long as that form instance. The
' constructor runs the base Form constructor and then InitializeComponent. Dispose frees the
' components container before the base form is disposed.
Imports GarneNo.YK_LIB100_F
Imports System.Resources
Imports System.Threading
Imports GaidoDsp

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class YK1I02F
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    '---------------------------------------------
    '      クラス定義
    '---------------------------------------------
    Private SysErrRog As New GarneNo.ClassErrRog
    Private Iniset As New GarneNo.ClassIni
    Private clsNomal As New GarneNo.ClassChraTxt
    Private clsNum As New GarneNo.ClassNumTxt
    Private claComb As New GarneNo.ClassComboTxt

    Private MstRead As New GarneNo.ClassDbIndxMSTRead
    Private MltRead As New GarneNo.ClassDbIndxMltRade
    Private MstIO As New GarneNo.ClassDbIndxMSTKou
    Private MltIO As New GarneNo.ClassDbIndxMltKou

    Private OrgFormat As New GarneNo.ClassFormat
    Private OrgMsgBox As New GarneNo.ClassMsgBox
    Private DspYMDHMS As New GarneNo.ClassDspDateTime
    Private DspGridSet As New GarneNo.ClassOrgGridSet

    Private GaidoSet As New GaidoDsp.GaidoSetProc

    '--------------------------------------------
    '      変数定義
    '--------------------------------------------
    Dim Grd_Dsp_No As String                   'SPREAD上の被請求日付No
    Dim Ohnar_r() As String                    '応益料率参照TABLE（メモリ）
    Dim SysCon_r() As String                   'システムマスター（メモリ）
    Dim Kei_Seiyy As Integer
    Dim DB_KBN As String                       'DB接続区分
    Dim DB_SET As String                       'DB_SET
    ''' <summary>
    ''' Set once, when the form instance is created, so the time stays fixed until some code assigns
    ''' it again.
    ''' </summary>
    Dim UP_YMD_TIME As System.DateTime = System.DateTime.Now
    Dim UP_YMD As String                       '更新年月日 <--- 07/08/30
    Dim UP_TIME As String                      '更新時刻   <--- 07/08/30
    Dim Nyu_YYYYMMDD As String                 '入金日付
    Dim TinRyo_YYYYMM As String                '対象年月
    ''' <summary>
    ''' Assigning the integer 0 to a String field relies on implicit conversion, so the field starts
    ''' as "0".
    ''' </summary>
    Dim New_Kin As String = 0                  '合計金額
    Dim Nyj_No As String = ""                  '(年月日なし）入金No
    ''' <summary>
    ''' An upper bound of 1000 gives 1001 slots (indices 0 to 1000); the four work arrays below have
    ''' the same size.
    ''' </summary>
    Dim Tmp_Dsp_Ix(1000) As Integer            '表示データ（ワーク）
    Dim Tmp_Grid_Ix(1000) As Integer           ' 挿入時にはSeqID(Tmp_Dsp_Ix)が追加される先の表（灰）の行No
    Dim Tmp_NyuYo_No(1000) As String           ' 同上：若しくは挿入されるデータの入用No（緑）で入れ替わる
    Dim Tmp_SyuNyu_No(1000) As String          ' 同上：
    Dim Tmp_SV_Ix As Integer

    Dim INI_FILE As String = "COMMON.INI"      'LIFファイル名 <-- 01/10/31
    Dim PG_ID As String = "YK1I02"
    Dim PG_NAME As String = "入金入力（変更・削除）"
    Dim Wareki_NM As String                    '西暦表示名称
    Dim Wareki_Sta_yy As Integer               '和暦開始年
    Dim WK_Dsp_AREA As String
    ''' <summary>
    ''' Like UP_YMD_TIME, this is fixed when the form is constructed and does not follow the clock.
    ''' </summary>
    Dim Sys_date As Date = System.DateTime.Now
    Dim colNo As Integer
    Dim rowNo As Integer
    Dim TextEditCtrl As System.Windows.Forms.DataGridViewTextBoxEditingControl
    Dim Grid_Goukei As String = ""             '合計保管

    'キーによる操作
    Dim Key_Up_Sw As String                    '上方向フラグ<--- 08/10/29
    Dim Key_Dwn_Sw As String                   '下方向スイッチ<--- 08/10/29
    Dim F9_Sw As String                        'スプレッドセパレータスイッチ <--- 08/10/29

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form dispose even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call, when disposing is True,
            ' and only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
