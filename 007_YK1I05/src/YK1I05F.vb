' Declares a partial Windows Forms form whose fields hold its controls, a set of helper objects
' from the GarneNo and GaidoDsp libraries, and the working state the form keeps between events.
' The constructor builds the controls, and Dispose releases the designer's component container
' before handing off to the base form. The shared state includes timestamps taken once when the
' form instance is created, fixed program identifiers, and ten-slot string arrays that line up
' with ten numbered text boxes and labels.
Option Explicit On

Imports System.Data.SqlClient
Imports GarneNo
Imports GaidoDsp

''' <summary>
''' 契約更新入力
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class YK1I05F
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Two groups of day, month and year text boxes, told apart only by the _t and _f suffixes, so
    ''' each date is entered as three separate parts.
    ''' </summary>
    Friend WithEvents Text_DD_t As System.Windows.Forms.TextBox
    Friend WithEvents Text_MM_t As System.Windows.Forms.TextBox
    Friend WithEvents Text_YY_t As System.Windows.Forms.TextBox
    Friend WithEvents Text_DD_f As System.Windows.Forms.TextBox
    Friend WithEvents Text_MM_f As System.Windows.Forms.TextBox
    Friend WithEvents Text_YY_f As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Ten numbered text boxes, 01 to 10; the tenth is spelled Text_kin10 with a lowercase k, so
    ''' any code that refers to it must use that exact spelling.
    ''' </summary>
    Friend WithEvents Text_kin10 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin09 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin08 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin07 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin06 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin05 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin04 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin03 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin02 As System.Windows.Forms.TextBox
    Friend WithEvents Text_Kin01 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Ten labels paired by number with the text boxes above.
    ''' </summary>
    Friend WithEvents Labe_KinNM10 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinNM09 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinNM08 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinNM07 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinNM06 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinNM05 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinNM04 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinNM03 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinNM02 As System.Windows.Forms.Label
    Friend WithEvents Labe_KinNM01 As System.Windows.Forms.Label
    Friend WithEvents Label_KeiyakusyaNo As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Labe_SiyouKbnNm As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_ZeiKbn As System.Windows.Forms.Label

#Region "クラス定義＆変数定義 "
    ''' <summary>エラーログクラス</summary>
    Private SysErrRog As New GarneNo.ClassErrRog
    ''' <summary>初期ファイル操作クラス</summary>
    Private Iniset As New GarneNo.ClassIni
    ''' <summary>標準テキスト制御クラス</summary>
    Private clsNomal As New GarneNo.ClassChraTxt
    ''' <summary>数値テキスト制御クラス</summary>
    Private clsNum As New GarneNo.ClassNumTxt
    ''' <summary>コンボボックス制御クラス</summary>
    Private claComb As New GarneNo.ClassComboTxt
    ''' <summary>単一DB読込クラス</summary>
    Private MstRead As New GarneNo.ClassDbIndxMSTRead
    ''' <summary>複数行DB読込クラス</summary>
    Private MltRead As New GarneNo.ClassDbIndxMltRade
    ''' <summary>単一DB更新クラス</summary>
    Private MstIO As New GarneNo.ClassDbIndxMSTKou
    ''' <summary>複数行DB更新クラス</summary>
    Private MltIO As New GarneNo.ClassDbIndxMltKou
    ''' <summary>書式設定クラス</summary>
    Private OrgFormat As New GarneNo.ClassFormat
    ''' <summary>メッセージボックスクラス</summary>
    Private OrgMsgBox As New GarneNo.ClassMsgBox
    ''' <summary>日付取得クラス</summary>
    Private DspYMDHMS As New GarneNo.ClassDspDateTime
    ''' <summary>Grid設定クラス</summary>
    Private DspGridSet As New GarneNo.ClassOrgGridSet

    ''' <summary>
    ''' Helper object from the GaidoDsp library, created together with the form like the GarneNo
    ''' helpers above.
    ''' </summary>
    Private GaidoSet As New GaidoDsp.GaidoSetProc

    Private DB_KBN As String            'DB区分
    Private DB_SET As String            'DB設定
    Private Cont_NM As String                   '画面抬頭文字
    ''' <summary>
    ''' Field initializers run when the form instance is constructed, so this holds the creation
    ''' time, not the time of a later save, unless other code reassigns it.
    ''' </summary>
    Private UP_YMD_TIME As System.DateTime = System.DateTime.Now
    Private UP_YMD As String            '更新年月日（登録用）
    Private UP_TIME As String           '更新時間

    Private Ohnar_r() As String         '応答返り値
    Private SysCon_r() As String        'システムコントロール情報取得
    Private read_T_Hed() As String

    Private INI_FILE As String = "COMMON.INI"

    ''' <summary>
    ''' Fixed program identifier and name, set when the form is built.
    ''' </summary>
    Private PG_ID As String = "YK1I05"      'このプログラムＩＤ設定
    Private PG_NAME As String = "契約更新入力"      'このプログラム名称設定

    Private Wareki_NM As String         '和暦
    Private Wareki_Sta_yy As Integer    '和暦開始年
    Private WK_Dsp_AREA As String       'Dsp表示用

    ''' <summary>
    ''' Read by a separate call to DateTime.Now, so it can differ slightly from UP_YMD_TIME even
    ''' though both are taken at construction.
    ''' </summary>
    Private Sys_date As DateTime = DateTime.Now 'システム日付時間

    Private Kei_Seiyy As Integer                '契約更新システムコントロール生命年

    Private Tbl_DT1_AkiYMD As String = ""        '空き期間チェック用
    Private F_Kik_YYYYMMDD As String = ""        '期間（ＹＹＹＹＭＭＤＤ）
    Private T_Kik_YYYYMMDD As String = ""        '期間（ＹＹＹＹＭＭＤＤ）

    ''' <summary>
    ''' Dim with upper bound 9 gives ten elements, indices 0 to 9, one for each numbered control
    ''' from 01 to 10; at class level Dim makes these private.
    ''' </summary>
    Dim KIN_NM_CD(9) As String
    Dim KIN_NM(9) As String
    Dim DT2_DSP_ITI(9) As String
    Dim DT2_ADD_KBN(9) As String
    Dim DT2_TUJ_KBN(9) As String
    Dim DT2_KOU_KBN(9) As String
    Dim DT2_DSP_NYK(9) As String

    ''' <summary>
    ''' Starts at 0 until other code assigns a value.
    ''' </summary>
    Private SV_KeiYaku_yy As Integer = 0        '保険期間開始日時

    Private Grd_Dsp_No As String

    Private Tintai_Keiyaku_No As String

    Private Kousin_Kaisu As String              '契約更新回数

    Private Key_Up_Sw As String             'CT02↑キーＳｗ
    Private Key_Dwn_Sw As String            'CT02↓キーＳｗ
    Private Key_F5_Sw As String
    Private Dgex1_10_SW As String
#End Region

    ''' <summary>
    ''' InitializeComponent must run first because the WithEvents control fields stay Nothing until
    ''' it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone; components is Nothing if the designer never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
