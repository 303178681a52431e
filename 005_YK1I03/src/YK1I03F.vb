' Declares a Windows Forms form as a partial class: the control fields, the helper objects and the
' form-level state it keeps. The WithEvents fields hold a data grid, labels and text boxes,
' including three separate year, month and day boxes. Field initializers build the helper and
' database objects and record the current time whenever an instance is constructed. The
' constructor then calls InitializeComponent, and Dispose releases the component container before
' the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class YK1I03F
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even when disposing the container throws.
        Try
            ' The container is released only on explicit disposal, when disposing is True, and
            ' only if it was created; otherwise just the base class is disposed.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events with Handles clauses.
    ''' </summary>
    Friend WithEvents DataGridViewEX1 As OrgUCDataGridViewEX.DataGridViewEX
    Friend WithEvents Labe_KasiKbnNm As System.Windows.Forms.Label
    Friend WithEvents Text_KashiKbn As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Text_KeiYakuShyaNo As System.Windows.Forms.TextBox
    Friend WithEvents Labe_Name As System.Windows.Forms.Label
    Friend WithEvents Text_BukenCD As System.Windows.Forms.TextBox
    Friend WithEvents Labe_BukenNM As System.Windows.Forms.Label
    Friend WithEvents Labe_RekiNM As System.Windows.Forms.Label
    Friend WithEvents Text_KeiYakuNo As System.Windows.Forms.TextBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Text_DD As System.Windows.Forms.TextBox
    Friend WithEvents Text_MM As System.Windows.Forms.TextBox
    Friend WithEvents Text_YY As System.Windows.Forms.TextBox

    ''クラス定義

    Private SysErrRog As New GarneNo.ClassErrRog         'エラーログクラス
    ''' <summary>
    ''' Field initializers run for each new instance, before the constructor body, so every form
    ''' gets its own helper objects.
    ''' </summary>
    Private Iniset As New GarneNo.ClassIni               'イニシャライズ部
    Private clsNomal As New GarneNo.ClassChraTxt         'テキスト
    Private clsNum As New GarneNo.ClassNumTxt            '数値項目
    Private claComb As New GarneNo.ClassComboTxt         'コンボ項目

    'D B 設定クラス
    Private MstRead As New GarneNo.ClassDbIndxMSTRead    '基参照クラス
    Private MltRead As New GarneNo.ClassDbIndxMltRade   'マルチ通番参照クラス
    Private MstIO As New GarneNo.ClassDbIndxMSTKou       '基更新クラス
    Private MltIO As New GarneNo.ClassDbIndxMltKou       'マルチ通番更新クラス

    Private OrgFormat As New GarneNo.ClassFormat        'フォーマットクラス
    Private OrgMsgBox As New GarneNo.ClassMsgBox         'メッセージボックスクラス
    Private DspYMDHMS As New GarneNo.ClassDspDateTime    '年月日時分秒表示クラス
    Private DspGridSet As New GarneNo.ClassOrgGridSet    'グリット項目セットクラス
    Private GaidoSet As New GaidoDsp.GaidoSetProc

    Private Grd_Dsp_No As String             'スクロールグリットのスクロール時表示開始行番号

    '共通定数
    Private INI_FILE As String = "COMMON.INI"       'イニシャライズファイル名
    Private PG_ID As String = "YK1I03"  'プログラムＩＤ
    Private PG_NAME As String = "解約入力"  'プログラム名
    Private DB_KBN As String    'イニシファイルのDBのＩＤ
    Private DB_SET As String    'イニシファイルの設定クラス名
    ''' <summary>
    ''' UP_YMD_TIME and Sys_date each read Date.Now once, at construction, so they can differ
    ''' slightly and keep that value for the life of the form.
    ''' </summary>
    Private UP_YMD_TIME As Date = Date.Now   '更新年月日時間
    Private UP_YMD As String '更新年月日
    Private UP_TIME As String  '更新時間
    Private Wareki_NM As String              '和暦年月日
    Private Wareki_Sta_yy As Integer         '和暦開始年
    Private WK_Dsp_AREA As String   '編集用文字列

    Private Sys_date As Date = Date.Now             'システム日付

    Private Ohnar_r() As String = Nothing       '応答結果（レコード）（メール）
    Private SysCon_r() As String = Nothing       '応答結果（レコード）
    Private read_T_Hed() As String = Nothing    '応答結果（レコード）（契約）
    Private Kei_Seiyy As Integer     '契約明細開始年度
    Private Kai_YMD As String       '解約日
    '金額
    Private KIN_NM_CD(9) As String
    Private KIN_NM(9) As String
    Private DT2_DSP_ITI(9) As String
    Private DT2_ADD_KBN(9) As String
    Private DT2_TUJ_KBN(9) As String
    Private DT2_KOU_KBN(9) As String
    Private KIN_Gaku(9) As String

    Private Key_Up_Sw As String
    Private Key_Dwn_Sw As String
    Private Key_F9_Sw As String

    Private Re_Code As String
    Private Tintai_Keiyaku_No As String   '転貸契約№
    Private Kousin_Kaisu As String   '更新回数

    ''' <summary>
    ''' InitializeComponent runs after the field initializers, so the helper objects already exist
    ''' when it runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
